''' <summary>
''' Adds or edits one row of the list table named by Principal.Tag. When the caller titled the form
''' "Modificación", the starting values come from the current row of Cuentascompras.DGV. CampoDato
''' picks the table's extra column. Load and Acepta_Click both branch on that column and on whether
''' MaskCodigo is enabled, which is false only for VTasiva. Acepta_Click validates the input and
''' refuses a code or rate already held by another row. It then writes through a DAO recordset,
''' reloads the grid and selects the saved row before closing.
''' </summary>
Friend Class CuentasComprasAltas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The list's own column beside code, name, use and memo; VTasiva has no code or memo and is
    ''' keyed by its rate.
    ''' </summary>
    Private Function CampoDato() As String
        ' Principal.Tag is the table name, with the MNube prefix on every table here except
        ' VTasiva.
        Select Case Principal.Tag
            Case "VTasiva" : Return "tasa"
            Case MNube & "VMonedas" : Return "valor"
            Case MNube & "FSucurs" : Return "Depósito"
            Case MNube & "VCuenta" : Return "CodAFIP"
        End Select
        ' Any other table has no extra column, so Load hides TxDato and Acepta_Click writes no
        ' extra field.
        Return ""
    End Function

    Private Sub CuentasComprasAltas_Load(Sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Owner = Principal : AjustaFondo(Me, LetraGrande, True)
        LbDato.Text = CampoDato() : TxDato.Visible = (CampoDato() <> "")
        ' VTasiva rows have no code or memo, so both boxes are disabled and the rate typed in
        ' TxDato becomes the row's key.
        MaskCodigo.Enabled = (Principal.Tag <> "VTasiva") : TxMemo.Enabled = MaskCodigo.Enabled
        ' The caller sets the title to exactly "Modificación" before showing the form.
        If Text = "Modificación" Then
            Text = "Modificación de cuenta"
            If MaskCodigo.Enabled Then MaskCodigo.Text = Cuentascompras.DGV.Item("DGVCodigo", Cuentascompras.DGV.CurrentRow.Index).Value.ToString : TxMemo.Text = Cuentascompras.DGV.Item("DGVMemo", Cuentascompras.DGV.CurrentRow.Index).Value.ToString
            TxNombre.Text = Cuentascompras.DGV.Item("DGVNombre", Cuentascompras.DGV.CurrentRow.Index).Value.ToString
            ' A null use flag in the grid is read as 0, which leaves the box unchecked.
            ChUso.CheckState = Nulo(Cuentascompras.DGV.Item("DGVUsa", Cuentascompras.DGV.CurrentRow.Index).Value, 0)
            Select Case CampoDato()
                Case "tasa" : TxDato.Text = Cuentascompras.DGV.Item("DGVTasa", Cuentascompras.DGV.CurrentRow.Index).Value.ToString
                Case "valor" : TxDato.Text = Cuentascompras.DGV.Item("DGVValor", Cuentascompras.DGV.CurrentRow.Index).Value.ToString
                Case "Depósito" : TxDato.Text = Cuentascompras.DGV.Item("DGVDepósito", Cuentascompras.DGV.CurrentRow.Index).Value.ToString
                Case "CodAFIP" : TxDato.Text = Cuentascompras.DGV.Item("DGVCodAFIP", Cuentascompras.DGV.CurrentRow.Index).Value.ToString
            End Select
        End If
    End Sub

    Private Sub Acepta_Click(Sender As Object, e As EventArgs) Handles Acepta.Click
        Dim Bases As DAO.Database, Rs As DAO.Recordset, Qd As DAO.QueryDef
        ' A name made only of spaces counts as empty. The code is required only when the table has
        ' one.
        If Len(Replace$(TxNombre.Text, " ", "")) = 0 Or (MaskCodigo.Enabled And Trim(MaskCodigo.Text) = "") Then
            MuestraTooltip("Faltan completar datos obligatorios.", Sender, 1)
            Exit Sub
        End If
        Bases = ConectarBD(MiRuta)
        If MaskCodigo.Enabled Then
            ' A code the table holds is refused, as the other "Altas" dialogs refuse it; a modification keeps its own.
            Dim Codigo As String = CStr(IIf(Principal.Tag = MNube & "VMonedas", Val(MaskCodigo.Text), Format(Val(MaskCodigo.Text), "00")))
            ' The code is compared as text through a parameter, so cstr(codigo) matches the
            ' formatted code whatever type the column holds.
            Qd = Bases.CreateQueryDef("", "PARAMETERS p0 Text(255); Select * from " & Principal.Tag & " where cstr(codigo)=[p0]")
            Qd.Parameters("p0").Value = Codigo
            ' A match is ignored only in a modification where the typed code equals the one the
            ' grid row already had. Any other match aborts before anything is written.
            If Not Qd.OpenRecordset().EOF AndAlso (Microsoft.VisualBasic.Left(Text, 12) <> "Modificación" OrElse Codigo <> Convert.ToString(Cuentascompras.DGV.Item("DGVCodigo", Cuentascompras.DGV.CurrentRow.Index).Value)) Then
                Bases.Close() : Utilizado() : Resaltar(MaskCodigo) : Exit Sub
            End If
        ElseIf Trim(TxDato.Text) <> "" Then
            ' VTasiva is keyed by its rate: a rate the table holds is refused the same way.
            Dim Tasa As Double = CDbl(Convierte(TxDato.Text, 0))
            Qd = Bases.CreateQueryDef("", "PARAMETERS p0 Double; Select * from VTasiva where tasa=[p0]")
            Qd.Parameters("p0").Value = Tasa
            ' A null rate in the grid row stands as -1 in this comparison, the same value the row
            ' lookup below uses for it.
            If Not Qd.OpenRecordset().EOF AndAlso (Microsoft.VisualBasic.Left(Text, 12) <> "Modificación" OrElse Tasa <> IIf(IsDBNull(Cuentascompras.DGV.Item("DGVTasa", Cuentascompras.DGV.CurrentRow.Index).Value), -1, Cuentascompras.DGV.Item("DGVTasa", Cuentascompras.DGV.CurrentRow.Index).Value)) Then
                Bases.Close() : Beep() : MsgBox("La tasa ingresada ya se encuentra utilizada.", MsgBoxStyle.Exclamation) : Resaltar(TxDato) : Exit Sub
            End If
        End If
        If Microsoft.VisualBasic.Left(Text, 12) = "Modificación" Then
            ' The row is found by the key the grid shows, the rate for VTasiva (-1 for its null rate).
            If MaskCodigo.Enabled Then
                Qd = Bases.CreateQueryDef("", "PARAMETERS p0 Text(255); Select * from " & Principal.Tag & " where cstr(codigo)=[p0]")
                Qd.Parameters("p0").Value = Convert.ToString(Cuentascompras.DGV.Item("DGVCodigo", Cuentascompras.DGV.CurrentRow.Index).Value)
            Else
                ' Null rates are matched as -1, the value a null grid rate becomes in the
                ' parameter, so a row saved without a rate can still be found for editing.
                Qd = Bases.CreateQueryDef("", "PARAMETERS p0 Double; Select * from VTasiva where iif(isnull(tasa),-1,tasa)=[p0]")
                Qd.Parameters("p0").Value = IIf(IsDBNull(Cuentascompras.DGV.Item("DGVTasa", Cuentascompras.DGV.CurrentRow.Index).Value), -1, Cuentascompras.DGV.Item("DGVTasa", Cuentascompras.DGV.CurrentRow.Index).Value)
            End If
            Rs = Qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
            Rs.Edit()
        Else
            Rs = Bases.OpenRecordset("Select * from " & Principal.Tag, DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
            Rs.AddNew()
        End If
        If MaskCodigo.Enabled Then
            ' Two-character codes are padded like the funds dialog does, "7" becoming "07".
            Rs.Fields("codigo").Value = IIf(Principal.Tag = MNube & "VMonedas", Val(MaskCodigo.Text), Format(Val(MaskCodigo.Text), "00"))
            Rs.Fields("Memo").Value = TxMemo.Text
        End If
        Rs.Fields("nombre").Value = TxNombre.Text
        Rs.Fields("Usa").Value = ChUso.CheckState
        ' A blank extra value is stored as null rather than as zero.
        If CampoDato() <> "" Then Rs.Fields(CampoDato()).Value = IIf(Trim(TxDato.Text) = "", DBNull.Value, Convierte(TxDato.Text, 0))
        Rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        Rs.Close()
        Bases.Close()
        ' The grid is reloaded before Ubicarse so the new or changed row is present to be
        ' selected. Ubicarse is given the text as typed, not the padded code.
        Cuentascompras.GetData() : Ubicarse(Cuentascompras.Tlb.Tag, -1, True, Cuentascompras.DGV, IIf(MaskCodigo.Enabled, MaskCodigo.Text, TxDato.Text), 0, "", 0, "", 0, "")
        Me.Close()
    End Sub

    Private Sub Cancela_Click(Sender As Object, e As EventArgs) Handles Cancela.Click
        Me.Close()
    End Sub

    Private Sub CuentasComprasAltas_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' SaleForm runs on every close, whether through Acepta, Cancela or the window's own close
        ' box.
        SaleForm(Me, False)
    End Sub
End Class
