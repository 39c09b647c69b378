Imports System.ComponentModel
Imports Dotnetrix.Controls
Imports Gestión.Declaraciones

Partial Class OrdenPago
    Inherits System.Windows.Forms.Form

    Public WithEvents LbCuit As Label

    ''' <summary>
    ''' Enter acts as Tab on every control except buttons, so a focused button still receives Enter.
    ''' The decimal key is remapped to the separator in Declaraciones.Sep: with "." the comma key
    ''' sends ".", and otherwise the keypad decimal key sends ",". Returning True marks the key as
    ''' handled; every other key returns False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim Esta As Boolean = False
        If keyData = Windows.Forms.Keys.Enter Then
            If TypeOf ActiveControl Is Button Then
            Else
                Esta = True
                SendKeys.Send("{TAB}")
            End If
        End If
        If Declaraciones.Sep = "." Then
            If keyData = Windows.Forms.Keys.Oemcomma Then
                Esta = True
                EnviaSeparador(Me, ".")
            End If
        Else
            If keyData = Windows.Forms.Keys.Decimal Then
                Esta = True
                EnviaSeparador(Me, ",")
            End If
        End If
        Return Esta
    End Function

#Region "Botones"
    Private Sub Cancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancela.Click
        ' Under Mono the button's result runs the closing before its click, and the closing asked already: the form is gone,
        ' or it stays on a No and its next close asks again.
        If IsDisposed Or DialogResult = DialogResult.None Then Registra.Tag = "" : Exit Sub
        ' When Principal.Tag names one of these calling contexts, the order is abandoned without
        ' asking.
        If Principal.Tag = "x SubdiarioPagos" Or Principal.Tag = "x PreSelValore" Or Principal.Tag = "x TransValore" Then
            Mivar = vbYes
        Else
            Mivar = MsgBox("¿Desea abandonar esta Orden de Pago?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        End If

        If Mivar = vbYes Then
            'borra op
            Dim Tra As DAO.Database = ConectarBD(miruta)
            ' Releases every value not yet dropped (baja null) that this order had marked with
            ' Marcador, in both value tables, so those values can be picked again.
            Tra.Execute("Update " & MNube & "VValore set op=Null where isnull(baja) and op='" & Marcador & "'")
            Tra.Execute("Update " & MNube & "CValore2 set op=Null where isnull(baja) and op='" & Marcador & "'")
            Tra.Close()
            'si es valores de pago, continua con otra OP
            If Not MaskFecha.Enabled And BtContinúa.Visible Then
                ' ContinúaOP tells the caller to start another order. It is set only when the date
                ' field is locked and the continue button is shown.
                ContinúaOP = True
            Else
                ContinúaOP = False
            End If
        Else
            ' On No, Cancela.Tag records that the form should stay. Registra.Tag is still set
            ' below after either answer.
            Cancela.Tag = "NoSale"
        End If
        Registra.Tag = "Salir sin controlar"
    End Sub
    ''' <summary>
    ''' Toggles the marking of all values of the imputation whose code is the first two characters
    ''' of CbImppag. A zero total means nothing is marked, so every undropped value gets Marcador;
    ''' otherwise only the values carrying Marcador are released. Type 6 works on VValore and any
    ''' other type on CValore2.
    ''' </summary>
    Private Sub CmTodo_Click(ByVal Sender As Object,
              ByVal e As System.EventArgs) Handles CmTodo.Click
        Dim Tra As DAO.Database = ConectarBD(miruta)
        If Microsoft.VisualBasic.Right(Me.CbImppag.Text, 1) = "6" Then
            'si se trata de valores
            If Lb_90.Text = 0 Then
                've si no hay nada abierto
                If Principal.Tag = "x HaberAsiento" Then
                    ' From the entry and transfer forms, only values received up to the date built
                    ' from that form's day and period labels are marked.
                    Tra.Execute("Update " & MNube & "VValore set OP='" & Marcador & "' where imputacion='" & Microsoft.VisualBasic.Left(Me.CbImppag.Text, 2) & "' and isnull(baja) and dia<=#" & AFechaServer(TareasAsientos.Maskdia.Text & TareasAsientos.Lblcontroli.Text) & "#")
                ElseIf Principal.Tag = "x TransValore" Then
                    Tra.Execute("Update " & MNube & "VValore set OP='" & Marcador & "' where imputacion='" & Microsoft.VisualBasic.Left(Me.CbImppag.Text, 2) & "' and isnull(baja) and dia<=#" & AFechaServer(TareasTransferencia.Maskdia.Text & TareasTransferencia.Lblcontroli.Text) & "#")
                Else
                    Tra.Execute("Update " & MNube & "VValore set OP='" & Marcador & "' where imputacion='" & Microsoft.VisualBasic.Left(Me.CbImppag.Text, 2) & "' and isnull(baja) ")
                End If
            Else
                'ya paso algun valor a imputado, desmarca
                Tra.Execute("Update " & MNube & "VValore set OP=Null where imputacion='" & Microsoft.VisualBasic.Left(Me.CbImppag.Text, 2) & "' and isnull(baja) and OP='" & Marcador & "'")
            End If
        Else
            'comprueba si hay ya algo marcado
            If LbTotal88.Text = 0 Then
                Tra.Execute("Update " & MNube & "CValore2 set OP='" & Marcador & "' where imputacion='" & Microsoft.VisualBasic.Left(Me.CbImppag.Text, 2) & "' and isnull(baja)")
            Else
                Tra.Execute("Update " & MNube & "CValore2 set OP=Null where imputacion='" & Microsoft.VisualBasic.Left(Me.CbImppag.Text, 2) & "' and isnull(baja) and OP='" & Marcador & "'")
            End If
        End If
        Tra.Close()
        ' Reloads the grid and its totals. Passing Nothing works because the handler never reads
        ' its sender.
        Comboimppag_SelectedIndexChanged(Nothing, New System.EventArgs)
    End Sub
    Private Sub CmFiltro_Click(sender As Object, e As EventArgs) Handles CmFiltro.Click
        ' FiltradoN returns True when a filter was applied. MiFiltroN.Resultado is then appended
        ' to the grid queries on reload, and the current cell moves to the first row of the
        ' filtered column.
        If FiltradoN(DGV90, Nothing, 1, "", MiFiltroN) Then
            Comboimppag_SelectedIndexChanged(sender, New System.EventArgs)
            If Not IsNothing(DGV90.CurrentRow) Then DGV90.CurrentCell = DGV90(CInt(ColFiltro), 0)
        End If
        DGV90.Focus()
    End Sub

#End Region

    Private Sub Comboimppag_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles CbImppag.Enter
        Dim MiReco As DAO.Recordset
        Dim MiBase As DAO.Database
        Dim Elmensa As String = ""
        ' Suggests an imputation only when the combo is still empty.
        If CbImppag.Text = "" And LbCuit.Text <> "00-00000000-0" Then
            MiBase = ConectarBD(miruta)
            ' Counts past payments to this CUIT per imputation, most used first. Field 0 rebuilds
            ' the combo's item text (code, name, padding, then me and tipo), so its last character
            ' is the type code and the one before it is read as the exchange-rate flag. Field 2 is
            ' the plain code and name for the tooltip. Single quotes in the CUIT are doubled for
            ' the SQL literal.
            MiReco = MiBase.OpenRecordset("Select codigo+'- '+nombre+'                                                                                                    '+cstr(FImppag.me)+tipo, count(tipo_compr), codigo+'- '+nombre from FImppag, " & MNube & "CPagos where usa=1 and codigo=imputac and cuit='" & Replace(LbCuit.Text, "'", "''") & "' group by codigo+'- '+nombre+'                                                                                                    '+cstr(FImppag.me)+tipo, codigo+'- '+nombre order by count(tipo_compr) desc", DAO.RecordsetTypeEnum.dbOpenForwardOnly)
            If MiReco.RecordCount > 0 Then
                ' The most used imputation becomes the suggestion.
                CbImppag.Text = MiReco.Fields(0).Value
                Do While Not MiReco.EOF
                    ' Builds one line per imputation, for example " - 12- X (1 vez).", using
                    ' "veces" for any count other than 1.
                    Elmensa = Elmensa + " - " + MiReco.Fields(2).Value + " (" + MiReco.Fields(1).Value.ToString + IIf(MiReco.Fields(1).Value = 1, " vez).", " veces).")
                    MiReco.MoveNext()
                    If Not MiReco.EOF Then Elmensa += vbCr
                Loop
                If Elmensa <> "" Then
                    ' Shown for 7200 ms. Leave and SelectedIndexChanged hide it earlier.
                    ToolTip1.Show("Los pagos a este proveedor han sido imputados anteriormente en:" & vbCr & Elmensa, CbImppag, 7200)
                End If
            End If

            MiReco.Close()
            MiBase.Close()
        End If
    End Sub
    Private Sub Comboimppag_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles CbImppag.Leave
        ToolTip1.Hide(CbImppag)
    End Sub
    Private Sub Comboimppag_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles CbImppag.SelectedIndexChanged
        ' Ignored while the form cannot take focus, so filling the combo during load neither
        ' queries nor resizes.
        If Not CanFocus Then Exit Sub
        'Hay que tener tags: tareasasientos; subdiariopagos: valor.tag
        'para que ande
        Cursor.Current = Cursors.WaitCursor
        ' All frames are hidden first, and only the one matching the type code (the last character
        ' of CbImppag) is shown again: 5 shows DGV89, 6 shows DGV90, 9 shows DGV88, and any other
        ' code shows the single-amount FrameValor.
        Frame88.Visible = False
        Frame89.Visible = False
        Frame90.Visible = False
        If Me.CbImppag.Text <> "" Then Cartelito()
        Select Case Microsoft.VisualBasic.Right(Me.CbImppag.Text, 1)
            Case "5"
                If DGV89.Rows.Count = 0 Then LbTotal89.Text = Format(0, "Fixed")
                'hasta que no lo hace visible por el arreglacolumnas del oninitialize no anda el size
                'lo hago esto para que ubique el combo dentro del ancho del cargnom
                DGV89.Columns("DGV89banco").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                DGV89.Columns("DGV89banco").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                ' Height minus ClientRectangle.Height is the border and caption height, so the
                ' client area ends exactly at Frame90's bottom. All three grid cases size the form
                ' to Frame90 this way.
                Height = Frame90.Top + Frame90.Height + Height - ClientRectangle.Height
                Frame89.Visible = True
                FrameValor.Visible = False
                UbicaTx(DGV89, "DGV89ingreso", LbTotal89)
            Case "6"
                If Principal.Tag = "x SubdiarioPagos" Then
                    If DGV90.Enabled = True Then 'todos los campos
                        ' From the payments register, an enabled grid shows undropped values plus
                        ' those this order marked. A disabled grid shows only the values this
                        ' order dropped on the payment date of the register's current row.
                        LlenaDGV(StrConexion, "Select modulo, dia, vto, valor, detalle, plaza, endosante, titular, endosable, ingreso, op from " & MNube & "VValore where imputacion='" & Microsoft.VisualBasic.Left(Me.CbImppag.Text, 2) & "' and (isnull(baja) or op='" & Marcador & "') " & MiFiltroN.Resultado & " Order by vto", DGV90, False)
                    Else
                        LlenaDGV(StrConexion, "Select modulo, dia, vto, valor, detalle, plaza, endosante, titular, endosable, ingreso, op from " & MNube & "VValore where imputacion='" & Microsoft.VisualBasic.Left(Me.CbImppag.Text, 2) & "' and op='" & Marcador & "' and baja=#" & AFechaServer(SubdiarioPagos.DGV("DGVFecha_pago", SubdiarioPagos.DGV.CurrentRow.Index).Value) & "# " & MiFiltroN.Resultado & " Order by vto", DGV90, False)
                    End If
                ElseIf Principal.Tag = "x RechValore" Then
                    ' Rejections list only OC modules that are undropped or due within the last
                    ' 360 days, newest due date first, with the drop date prefixed to the order.
                    LlenaDGV(StrConexion, "Select modulo, dia, vto, valor, detalle, plaza, endosante, titular, endosable, ingreso, format(baja,'dd/MM/yyyy')+' '+" & MNube & "vvalore.op as op, id from " & MNube & "VValore where left(modulo,2)='OC' and imputacion='" & Microsoft.VisualBasic.Left(Me.CbImppag.Text, 2) & "' and (isnull(baja) or vto>date()-360) " & MiFiltroN.Resultado & " Order by vto desc", DGV90, False)
                Else
                    LlenaDGV(StrConexion, "Select modulo, dia, vto, valor, detalle, plaza, endosante, titular, endosable, ingreso, op from " & MNube & "VValore where imputacion='" & Microsoft.VisualBasic.Left(Me.CbImppag.Text, 2) & "' and (isnull(baja) or op='" & Marcador & "') " & MiFiltroN.Resultado & " Order by vto", DGV90, False)
                End If
                ' Lb_90 is the Ingreso sum of all loaded rows. CmTodo_Click reads zero there as
                ' nothing marked.
                Lb_90.Text = Nulo(DGV90.DataSource.Tables("table1").Compute("Sum(Ingreso)", ""), 0)
                ' Moves the cursor to the OP column when that column is shown, keeping the current
                ' row.
                If Not IsNothing(DGV90.CurrentRow) And DGV90.Columns("DGV90OP").Visible Then DGV90.CurrentCell = DGV90("DGV90OP", DGV90.CurrentRow.Index)
                'hasta que no lo hace visible por el arreglacolumnas del oninitialize no anda el size
                DGV90.Columns("DGV90detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                DGV90.Columns("DGV90detalle").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                Height = Frame90.Top + Frame90.Height + Height - ClientRectangle.Height
                Frame90.Visible = True
                FrameValor.Visible = False
                UbicaTx(DGV90, "DGV90ingreso", Lb_90)
                TotalizaGrid90()
            Case "9"
                If Principal.Tag = "x HaberAsiento" Or Principal.Tag = "x TransValore" Then
                    ' Only the entry and transfer forms reload DGV88 here. With an empty
                    ' Principal.Tag, an empty grid only gets a zero total, and other contexts
                    ' leave the grid and total as they are.
                    LlenaDGV(StrConexion, "Select modulo, dia, vto, valor, detalle, garante, ingreso, op from " & MNube & "CValore2 where imputacion='" & Microsoft.VisualBasic.Left(Me.CbImppag.Text, 2) & "' and (isnull(baja) or op='" & Marcador & "') Order by vto", DGV88, False)
                    LbTotal88.Text = Nulo(DGV88.DataSource.Tables("table1").Compute("Sum(Ingreso)", ""), 0)
                ElseIf Principal.Tag = "" Then
                    If DGV88.Rows.Count = 0 Then LbTotal88.Text = Format(0, "Fixed")
                End If
                'hasta que no lo hace visible por el arreglacolumnas del oninitialize no anda el size
                DGV88.Columns("DGV88garante").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                DGV88.Columns("DGV88garante").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                Height = Frame90.Top + Frame90.Height + Height - ClientRectangle.Height
                Frame88.Visible = True
                FrameValor.Visible = False
                UbicaTx(DGV88, "DGV88ingreso", LbTotal88)
                ' Offers up to 100 guarantors already used with this imputation, most frequent
                ' first.
                LlenaAutocomplete(AutoCompleteGarante, "Select TOP 100 garante from " & MNube & "CValore2 where imputacion='" & Microsoft.VisualBasic.Left(Me.CbImppag.Text, 2) & "' and not isnull(garante) group by garante order by count(*) desc")
                If Command1.Visible Then TotalizaGrid88()
            Case Else
                Height = FrameValor.Top + FrameValor.Height + Height - ClientRectangle.Height
                FrameValor.Visible = True
                ' Type 3 needs an amount, so an empty MaskValor is painted light coral.
                If Val(Microsoft.VisualBasic.Right(Me.CbImppag.Text, 1)) = 3 Then
                    If Trim(MaskValor.Text) = "" Then MaskValor.BackColor = Color.LightCoral
                Else
                    MaskValor.BackColor = System.Drawing.SystemColors.Window
                End If
        End Select
        ' With no imputations to choose from, the form shrinks to 75 pixels high.
        If CbImppag.Items.Count = 0 Then
            FrameValor.Visible = False
            Height = 75
        End If

        ' The character before the type code decides whether the exchange-rate field is shown. For
        ' example, text ending in "16" shows TxCambio together with the DGV90 frame.
        If Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(CbImppag.Text.ToString, 2), 1) = "1" Then
            Label26.Visible = True
            TxCambio.Visible = True
        Else
            Label26.Visible = False
            TxCambio.Visible = False
        End If
        ToolTip1.Hide(Me.CbImppag)

        Cursor.Current = Cursors.Default
    End Sub
    Private Sub Command1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        ' Hands the selection back to the form named by Principal.Tag, then closes without the
        ' exit checks.
        Select Case Principal.Tag
            Case "x PreSelValore"
                ' The button caption shows the total, and its Tag keeps the chosen imputation
                ' text.
                OPCarga.Command1.Text = "Selección valores $ " & Lb_90.Text
                OPCarga.Command1.Tag = CbImppag.Text
            Case "x TransValore"
                ' Type 6 on the transfer's current row takes the DGV90 total; any other type takes
                ' the DGV88 total.
                If Microsoft.VisualBasic.Right(TareasTransferencia.DGVDe("Detalle", TareasTransferencia.DGVDe.CurrentRow.Index).Value, 1) = "6" Then
                    TareasTransferencia.TextNeto.Text = Me.Lb_90.Text
                Else
                    TareasTransferencia.TextNeto.Text = Me.LbTotal88.Text
                End If
            Case "x RechValore"
                ' Copies the current DGV90 row into the rejection form. Nothing is copied when the
                ' grid is empty.
                If Me.DGV90.Rows.Count > 0 Then
                    TareasRechazados.LbDesc.Text = Me.DGV90("DGV90detalle", Me.DGV90.CurrentRow.Index).Value
                    TareasRechazados.LbRecibido.Text = Me.DGV90("DGV90Dia", DGV90.CurrentRow.Index).Value
                    TareasRechazados.LbVto.Text = Me.DGV90("dgv90vto", DGV90.CurrentRow.Index).Value
                    TareasRechazados.LbNro.Text = Me.DGV90("DGV90Valor", DGV90.CurrentRow.Index).Value
                    TareasRechazados.LbImporte.Text = Format(Me.DGV90("DGV90ingreso", DGV90.CurrentRow.Index).Value, "Fixed")
                    TareasRechazados.LbOp.Text = NulltoNada(Me.DGV90("DGV90Op2", DGV90.CurrentRow.Index).Value)
                    TareasRechazados.LbVCuit.Text = Me.DGV90("DGV90Modulo", DGV90.CurrentRow.Index).Value
                    TareasRechazados.LbIdValor.Text = Me.DGV90("DGV90Id", DGV90.CurrentRow.Index).Value
                End If
            Case "x HaberAsiento"
                With TareasAsientos
                    Dim Tra As DAO.Database = ConectarBD(miruta)
                    ' Replaces the Haber rows of the UID Asientos table with every value this
                    ' order marked in both value tables, taking the account name from FImppag.
                    ' GetData then reloads the entry.
                    Tra.Execute("Delete from " & UID & "Asientos where tipo='Haber'", DAO.RecordsetOptionEnum.dbSeeChanges)
                    Tra.Execute("Insert into " & UID & "Asientos Select imputacion+'- '+nombre as cuenta, detalle, valor, ingreso as debe, 'Haber' as tipo, vto, garante from " & MNube & "CValore2, FImppag where imputacion=codigo and op='" & Marcador & "'")
                    Tra.Execute("Insert into " & UID & "Asientos select imputacion+'- '+nombre as cuenta, detalle, valor, ingreso as haber, 'Haber' as tipo, vto, plaza, titular, endosante, endosable from " & MNube & "VValore, FImppag where imputacion=codigo and op='" & Marcador & "'")
                    Tra.Close()
                    .CmValores.Tag = CbImppag.Text 'entro como haber
                    .GetData()
                End With
        End Select
        ' Tells the closing code to skip its checks, as Cancela_Click does.
        Registra.Tag = "Salir sin controlar"
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each retention button validates the form first. CmRetGc passes 1, CmRetIVA 2, CmRetIB 3 and
    ''' CmRetSUSS 4 to Retención.
    ''' </summary>
    Private Sub Command2_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CmRetGc.Click
        If ValidateChildren() Then Retención(1, 1)
    End Sub
    Private Sub Command3_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CmRetIB.Click
        If ValidateChildren() Then Retención(3, 1)
    End Sub
    Private Sub Command4_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CmRetIVA.Click
        If ValidateChildren() Then Retención(2, 1)
    End Sub
    Private Sub Command5_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CmRetSUSS.Click
        If ValidateChildren() Then Retención(4, 1)
    End Sub
    Private Sub Command6_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
        If ValidateChildren() = False Then Exit Sub
        ' After validation, opens the supplier form for this CUIT as a dialog. TabStop is dropped
        ' so Tab skips the button afterwards.
        Command6.TabStop = False
        Proveedoresaltas.Lbmotivo.Text = "modif x orden de pago"
        Proveedoresaltas.MaskCuit.Text = LbCuit.Text
        Proveedoresaltas.ShowDialog()
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim Cucu As DataGridView = TryCast(Me.ActiveControl, DataGridView)
        ' While a cell is being edited, the editing control has focus, so its grid is used
        ' instead.
        If Cucu Is Nothing AndAlso TypeOf Me.ActiveControl Is IDataGridViewEditingControl Then
            Cucu = CType(Me.ActiveControl, IDataGridViewEditingControl).EditingControlDataGridView
        End If
        If Cucu Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        ManejarContextMenu(Me.ContextMenuStrip1, Cucu)
    End Sub

    Private Sub DGV90_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV90.ColumnWidthChanged
        If Not CanFocus Then Exit Sub
        ' Keeps Lb_90 aligned under the ingreso column as column widths change.
        UbicaTx(DGV90, "DGV90ingreso", Lb_90)
    End Sub
End Class
