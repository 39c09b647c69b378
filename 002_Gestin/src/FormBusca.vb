' A search dialog that turns the chosen column, operator and value into a condition string.
' Accepting, by button or Enter, copies the three inputs into shared variables, builds the string
' in the form's Tag and hides the form. Cancelling empties Tag and closes it. The value box is
' checked on validation according to the column entry's type letter.
Option Strict Off
Option Explicit On
Friend Class FormBusca
    Inherits System.Windows.Forms.Form

    Private Sub Command1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Def = Text1_0.Text
        Op1 = ComboC_0.Text
        Col1 = CbCampo_0.Text
        If CheckInicio.Checked Then Tag = "IniSi" Else Tag = "IniNo"
        ' The column is cut to 99 characters and trailing spaces are trimmed, and the operator is
        ' trimmed and lowercased. For example, checked, "Nombre", " LIKE ", "ab" gives
        ' IniSi'Nombre' like 'ab'.
        Tag = Tag & "'" & Strings.Left(Col1, 99).TrimEnd & "' " & StrConv(Trim(Op1), vbLowerCase) & " '" & Def & "'"
        Me.Hide()
        OcultoMono(Me)
    End Sub

    Private Sub Command2_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Command2.Click
        ' An empty Tag separates cancel from accept, whose Tag always starts with IniSi or IniNo.
        Tag = ""
        Me.Close()
    End Sub

    Private Sub FormBusca_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Owner = My.Forms.Principal
        AjustaFondo(Me, LetraGrande, True)
    End Sub

    Private Sub FormBusca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        SaleForm(Me, False)
    End Sub

    Private Sub FormBusca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Validate runs the focused control's Validating handler. If that cancels, Enter does not
        ' accept.
        If e.KeyCode = Keys.Enter AndAlso Me.Validate() Then Command1_Click(Command1, New System.EventArgs())
        If e.KeyCode = Keys.F4 Then Process.Start("Calc.exe")
    End Sub

    Private Sub ComboC_0_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ComboC_0.SelectedIndexChanged
        If Me.Visible Then Text1_0.Focus()
    End Sub

    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1_0.Validating
        ' The checks run only when the operator text's last three characters are not blank.
        If Trim(Strings.Right(ComboC_0.Text, 3)) <> "" Then
            ' Character 701 of the column entry holds its type letter.
            If Mid(CbCampo_0.Text, 701, 1) = "F" Or Mid(CbCampo_0.Text, 701, 1) = "N" Then
                sender.text = Convierte(sender.text, 0)
            Else
                If Mid(CbCampo_0.Text, 701, 1) = "d" Then
                    ' The date check runs only while the form is visible, and its result can keep
                    ' the focus in the box.
                    If Me.Visible Then e.Cancel = ControlFecha(sender, ToolTip1, "")
                End If
            End If
        End If
    End Sub
End Class
