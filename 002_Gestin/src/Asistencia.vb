' Shows a remote-connection screen that works once it is displayed: it starts a program kept next
' to the application's executable or, if that program is missing, warns the user and opens a web
' page instead. Loading sets the owner and the background, and moving or closing the form is
' handed to shared helpers.
Partial Class Asistencia
    Private Sub Command3_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Command3.Click
        Me.Close()
    End Sub

    Private Sub Asistencia_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Runs on every close, including the one started by Command3.
        SaleForm(Me, False)
    End Sub

    Private Sub Asistencia_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F4 opens the calculator and F1 opens topic 2950 of the help file.
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "2950")
        End If
    End Sub

    Private Sub Asistencia_Load(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor

        Owner = Principal

        AjustaFondo(Me, LetraGrande, True)

        Cursor = Cursors.Default
    End Sub

    Private Sub Asistencia_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub Asistencia_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Dir returns an empty string when no file matches the path, so the local program is
        ' started only when it exists.
        If Dir(My.Application.Info.DirectoryPath & "\SMPC.exe") <> "" Then
            Process.Start(My.Application.Info.DirectoryPath & "\SMPC.exe")
        Else
            MsgBox("Debe actualizar su sistema para utilizar esta función." &vbCrLf & _
                   "Se utilizará un sistema web provisiorio para hacer la conexión.", MsgBoxStyle.Exclamation)
            Process.Start("xdg-open", "https://showmypc.com/mac/java-client.html?seq=1") ' Mono opens no URL by itself: the desktop's opener does
        End If
    End Sub
End Class
