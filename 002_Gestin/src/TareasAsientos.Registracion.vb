' Records the accounting entry shown in the grid when Registra is clicked. It checks the current
' line, the date and the balance of the Debe and Haber totals. It then copies the staged lines of
' the UID-prefixed Asientos table into the MNube-prefixed value tables, keyed by NroRg and
' FechaPago. Finally it refreshes the form for the current month, or moves back through
' CommandAnterior for any other month.
Imports System.ComponentModel

Partial Class TareasAsientos
    Inherits System.Windows.Forms.Form

    Private Sub Registra_Click(Sender As Object, e As EventArgs) Handles Registra.Click
        Cursor.Current = Cursors.WaitCursor
        DGV.Focus()
        ' Commits any cell still being edited, so the checks below read its value rather than the
        ' old one.
        DGV.EndEdit()
        If CambioCierre() Then Exit Sub
        ' ControlFecha returns True to abort. The date it checks is the day typed in Maskdia
        ' joined to the first seven characters of ComboMes.
        If ControlFecha(Maskdia, ToolTip1, Maskdia.Text & "/" & Strings.Left(ComboMes.Text, 7)) Then Exit Sub
        ' Runs the day field's own validation handler directly instead of waiting for focus to
        ' leave it.
        Maskdia_Validating(Maskdia, New CancelEventArgs(True))

        ' Only the current row is checked: a row with an account but no amount on either side
        ' cannot be recorded. An entry with no line has none to check (.NET's grid has then its
        ' new-row line as the current one; Mono's, no current row).
        If DGV.CurrentRow IsNot Nothing AndAlso (Nulo(DGV.Item("DGVDebe", DGV.CurrentRow.Index).Value, 0) = 0 And Nulo(DGV.Item("DGVHaber", DGV.CurrentRow.Index).Value, 0) = 0 And DGV.Item("DGVCuenta", DGV.CurrentRow.Index).Value.ToString <> "") Then
            MuestraTooltip("Falta ingresar importe en la columna Debe o Haber.", Sender, 1)
            Exit Sub
        End If

        ' The full date is the Maskdia text followed by the Lblcontroli text. Future dates are
        ' refused only when NoRegFuturo is 1.
        If CDate(Maskdia.Text & Lblcontroli.Text) > Today.Date And NoRegFuturo = 1 Then
            MuestraTooltip("No está permitido ingresar una fecha posterior a la actual.", Sender, 1)
            Exit Sub
        End If

        ' The totals are compared as label text, and a balanced entry must also be non-zero.
        ' Totals of 0 on both sides fall to the Else branch.
        If LbDebe.Text = LbHaber.Text And CDbl(LbDebe.Text) <> 0 Then
            LlenaMdb()
            Dim Base2 As DAO.Database = ConectarBD(MiRuta)
            ' Doubles single quotes so these values can sit inside the SQL string literals built
            ' below.
            Dim Rg As String = Replace(NroRg, "'", "''")
            Dim Fecha As String = Replace(FechaPago, "'", "''")
            Dim Marca As String = Replace(Marcador, "'", "''")
            ' When modifying, rows previously written for this entry number are removed first,
            ' within the month and year taken from Lblcontroli. The inserts below then do not
            ' duplicate them.
            If LbTipoAsiento.Text = "Modifica" Then
                Base2.Execute("Delete from " & MNube & "VValore where modulo='" & Rg & "' and month(dia)=" & Val(Mid(Lblcontroli.Text, 3, 2)) & " and year(dia)=" & Val(Strings.Right(Lblcontroli.Text, 4)), DAO.RecordsetOptionEnum.dbSeeChanges)
                ' Values this entry had taken out (op = entry number) get baja cleared, so they
                ' are open again before being re-linked below.
                Base2.Execute("Update " & MNube & "VValore set baja=Null where op='" & Rg & "' and month(baja)=" & Val(Mid(Lblcontroli.Text, 3, 2)) & " and year(baja)=" & Val(Strings.Right(Lblcontroli.Text, 4)))
                Base2.Execute("Delete from " & MNube & "FIngegr where modulo='" & Rg & "' and month(dia)=" & Val(Mid(Lblcontroli.Text, 3, 2)) & " and year(dia)=" & Val(Strings.Right(Lblcontroli.Text, 4)), DAO.RecordsetOptionEnum.dbSeeChanges)
                Base2.Execute("Delete from " & MNube & "CValore where modulo='" & Rg & "' and month(dia)=" & Val(Mid(Lblcontroli.Text, 3, 2)) & " and year(dia)=" & Val(Strings.Right(Lblcontroli.Text, 4)), DAO.RecordsetOptionEnum.dbSeeChanges)
                Base2.Execute("Delete from " & MNube & "CValore2 where modulo='" & Rg & "' and month(dia)=" & Val(Mid(Lblcontroli.Text, 3, 2)) & " and year(dia)=" & Val(Strings.Right(Lblcontroli.Text, 4)), DAO.RecordsetOptionEnum.dbSeeChanges)
                Base2.Execute("Update " & MNube & "CValore2 set baja=Null where op='" & Rg & "' and month(baja)=" & Val(Mid(Lblcontroli.Text, 3, 2)) & " and year(baja)=" & Val(Strings.Right(Lblcontroli.Text, 4)))
            Else
                ' A new entry stores Puntero as num_fo. The statement has no Where clause, so
                ' every FEmpres row gets it.
                Base2.Execute("Update " & MNube & "FEmpres set num_fo=" & CStr(Puntero))
            End If
            ' Normal lines go to FIngegr, except accounts starting with "10". zona is 4 for a Debe
            ' line and 2 otherwise, and ingreso takes whichever side is non-zero.
            Base2.Execute("Insert into " & MNube & "FIngegr select '" & Fecha & "' as dia, '" & Rg & "' as modulo, valor, detalle, left(cuenta,2) as imputacion, iif(debe<>0, 4,2) as zona, iif(debe<>0,debe,haber) as ingreso from " & UID & "Asientos where tipo='Normal' and left(cuenta,2)<>'10'")
            Base2.Execute("Insert into " & MNube & "FIngegr select '" & Fecha & "' as dia, '" & Rg & "' as modulo, valor, detalle, left(cuenta,2) as imputacion, iif(debe<>0, 4,2) as zona, iif(debe<>0,debe,haber) as ingreso, TC as TCME from " & UID & "Asientos where tipo='NormalME' and left(cuenta,2)<>'10'")
            Base2.Execute("Insert into " & MNube & "VValore select '" & Fecha & "' as dia, '" & Rg & "' as modulo, valor, detalle, left(cuenta,2) as imputacion, debe as ingreso, vto, plaza, titular, endosante, endosable, op, baja from " & UID & "Asientos where tipo='Debe'")
            ' Open values tagged with Marcador are closed on this entry's date and linked to its
            ' number.
            Base2.Execute("Update " & MNube & "VValore set baja='" & Fecha & "', op='" & Rg & "' where isnull(baja) and op='" & Marca & "'")
            ' Haber89 lines take the first two characters of their bank as the bank code and their
            ' vto as baja.
            Base2.Execute("Insert into " & MNube & "CValore select '" & Fecha & "' as dia, '" & Rg & "' as modulo, valor, detalle, left(" & UID & "Asientos.banco,2) as banco, haber as ingreso, vto as baja from " & UID & "Asientos where tipo='Haber89'")
            Base2.Execute("Insert into " & MNube & "CValore2 select '" & Fecha & "' as dia, '" & Rg & "' as modulo, valor, detalle, left(cuenta,2) as imputacion, garante, haber as ingreso, vto from " & UID & "Asientos where tipo='Haber88'")
            Base2.Execute("Update " & MNube & "CValore2 set baja='" & Fecha & "', op='" & Rg & "' where isnull(baja) and op='" & Marca & "'")
            Base2.Close()
            ModificaDBGrid(False)
            ' Only when the shown month equals Controlt is the form reloaded in place around this
            ' entry number.
            If Strings.Left(ComboMes.Text, 7) = Controlt Then
                A = NroRg
                Call Procesa()
                HabilitaControles()
            Else
                CommandAnterior_Click(CommandAnterior, Nothing)
            End If
            _Tlb_M.Enabled = True
            _Tlb_B.Enabled = True
            LbTipoAsiento.Text = ""
            Label7.Visible = False
            OldNroRg = ""
            TotalAsientos(MaskRg.Text)
        Else
            ' A grid with no rows, or balanced zero totals, counts as an entry without movements.
            ' Any other case is an unbalanced entry.
            If DGV.Rows.Count = 0 Or (LbDebe.Text = LbHaber.Text And CDbl(LbDebe.Text) = 0) Then
                MuestraTooltip("Imposible registrar un asiento sin movimientos.", Sender, 1)
            Else
                MuestraTooltip("El registro no cuadra. Verifique los totales de las columnas para poder registrar.", Sender, 1)
            End If
        End If
    End Sub

End Class
