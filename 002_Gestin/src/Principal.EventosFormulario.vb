' Event handlers of the main window. On close it stores the active month in the database and
' rotates two local backup copies, and on show it runs the intro dialog. It maps F4, F1 and
' Ctrl+wheel to calculator, help and size changes. Menu and toolbar handlers call VerificoPermiso
' and open their dialog only when it returns true; three of them set this form's Tag to MNube plus
' a table name before opening the shared Cuentascompras dialog.
Imports System.IO
Imports System.Windows.Forms.Control
Imports System.Timers
Partial Class Principal
    Inherits System.Windows.Forms.Form

    Public ToolTip1 As ToolTip

    Public Sub Principal_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' While the toolbar tag holds the update status text, closing skips saving and backups,
        ' and only the final Dispose runs.
        If TlbClientes.Tag <> "Actualizando sistema..." Then
            Hide()
            ' For these two start commands the database file at MiRuta is deleted instead of being
            ' saved and backed up.
            If MiCommand = "ArrancaSinControlECSoFaLe" Or MiCommand = "ArrancaSinControlECSoFaLeNoLIB" Then
                Kill(MiRuta)
            Else
                Dim Bas2 As DAO.Database = ConectarBD(MiRuta)
                ' The update has no WHERE clause, so every FEmpres row gets Controli in mesactivo.
                Bas2.Execute("Update " & MNube & "FEmpres set mesactivo=" & Controli)
                Bas2.Close()
                ' Both backup slots are seeded on first use, so the date comparison below always
                ' finds two files.
                If Dir(MiRutaS & "\Backup0.mdb") = "" Then File.Copy(MiRuta, MiRutaS & "\Backup0.mdb", True)
                If Dir(MiRutaS & "\Backup1.mdb") = "" Then File.Copy(MiRuta, MiRutaS & "\Backup1.mdb", True)
                ' The older slot is overwritten only when the newer one is more than five days
                ' old. Example: Backup0 is from day 1, Backup1 from day 3 and today is day 10; day
                ' 3 is before day 5, so Backup0 gets a fresh copy and goes to BackupDatosNube.
                If FileDateTime(MiRutaS & "\Backup0.mdb") <= FileDateTime(MiRutaS & "\Backup1.mdb") Then
                    If FileDateTime(MiRutaS & "\Backup1.mdb").Date < DateAdd(DateInterval.Day, -5, Today) Then
                        File.Copy(MiRuta, MiRutaS & "\Backup0.mdb", True)
                        BackupDatosNube(MiRutaS & "\Backup0.mdb")
                    End If
                ElseIf FileDateTime(MiRutaS & "\Backup0.mdb") > FileDateTime(MiRutaS & "\Backup1.mdb") Then
                    ' Mirror case: Backup0 is newer, so Backup1 is replaced once Backup0 is more
                    ' than five days old.
                    If FileDateTime(MiRutaS & "\Backup0.mdb").Date < DateAdd(DateInterval.Day, -5, Today) Then
                        File.Copy(MiRuta, MiRutaS & "\Backup1.mdb", True)
                        BackupDatosNube(MiRutaS & "\Backup1.mdb")
                    End If
                End If
                Dispose()
            End If
        End If
        ' Reached on every path, including after the Dispose inside the Else branch.
        Dispose()
    End Sub
    Private Sub Principal_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        AjustaOpacidad(Me)
        Refresh()
        If MiCommand = "ArrancaSinControlECSoFaLe" Or MiCommand = "ArrancaSinControlECSoFaLeNoLIB" Then
            ' Mono raises Shown again when ArrancaSistema re-shows this window while the login is still open.
        ElseIf Not Introducción.Modal Then
            ' After the intro dialog closes, a non-empty TlbAtención tag runs the attention
            ' handler directly.
            Introducción.ShowDialog()
            If TlbAtención.Tag <> "" Then TlbAtención_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub Principal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "Help.chm", HelpNavigator.TopicId, "1880") 'ayuda local. ParentForm hack para forzar que autosize = true funcione en el mantenimiento
        End If
    End Sub
    Private Sub Principal_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        If My.Computer.Keyboard.CtrlKeyDown Then
            ' Only the direction is used: Sign turns any Delta into -1, 0 or 1.
            Dim direction As Integer = Math.Sign(e.Delta)
            If direction < 0 Then
                ' LetraGrande values 1 to 4 each pick the menu item one size below; 0 or any other
                ' value does nothing.
                Select Case LetraGrande
                    Case 4
                        Tsm80_Click(Tsm120, Nothing)
                    Case 3
                        Tsm80_Click(Tsm110, Nothing)
                    Case 2
                        Tsm80_Click(Tsm100, Nothing)
                    Case 1
                        Tsm80_Click(Tsm80, Nothing)
                End Select
            ElseIf direction > 0 Then
                ' Values 0 to 3 pick the next size up, ending at Tsm130; 4 or other values do
                ' nothing.
                Select Case LetraGrande
                    Case 0
                        Tsm80_Click(Tsm100, Nothing)
                    Case 1
                        Tsm80_Click(Tsm110, Nothing)
                    Case 2
                        Tsm80_Click(Tsm120, Nothing)
                    Case 3
                        Tsm80_Click(Tsm130, Nothing)
                End Select
            End If
        End If
    End Sub
    Public Sub Cargarecibosc_Click(Sender As Object, e As EventArgs) Handles CargaRecibosC.Click, TSBOP.Click
        If VerificoPermiso("ComprasPago", "A", "T", ToolTip1, Label2, "") Then OPCarga.ShowDialog()
    End Sub
    Public Sub Ctafondos_Click(Sender As Object, e As EventArgs) Handles Ctafondos.Click
        If VerificoPermiso("FondosConfigura", "C", "T", ToolTip1, Label2, "") Then
            Tag = MNube & "FImppag"
            Cuentascompras.ShowDialog()
        End If
    End Sub
    Public Sub Ctasucursales_Click(Sender As Object, e As EventArgs) Handles CtaSucursales.Click, MSucursales.Click
        If VerificoPermiso("FondosConfigura", "C", "T", ToolTip1, Label2, "") Then
            Tag = MNube & "FSucurs"
            Cuentascompras.ShowDialog()
        End If
    End Sub
    Public Sub Imputacionescompras_Click(Sender As Object, e As EventArgs) Handles Imputacionescompras.Click
        If VerificoPermiso("ComprasConfigura", "C", "T", ToolTip1, Label2, "") Then
            Tag = MNube & "CCuenta"
            Cuentascompras.ShowDialog()
        End If
    End Sub
    Public Sub Inventarios_Click(Sender As Object, e As EventArgs) Handles Inventarios.Click, TSBValores.Click
        If VerificoPermiso("FondosProceso", "C", "T", ToolTip1, Label2, "") Then MuestraForm(Inventario)
    End Sub
    Public Sub MCalculosfinancieros_Click(Sender As Object, e As EventArgs) Handles MCalculosFinancieros.Click, TSBTareasFinancieras.Click
        ' Unlike the other handlers, this one opens its form without a permission check.
        MuestraForm(TareasFinancieras)
    End Sub

End Class
