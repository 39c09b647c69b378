' Stand-in for the Dotnetrix tab control (Dotnetrix.Controls.TabControl): the program uses it as a plain
' Windows Forms TabControl, so it is one, except that the user can't click or key into a page the program disabled.
Namespace Dotnetrix.Controls
    Public Class TabControl
        Inherits System.Windows.Forms.TabControl
        Private DelUsuario As Boolean

        Protected Overrides Sub OnMouseDown(e As System.Windows.Forms.MouseEventArgs)
            DelUsuario = True
            Try : MyBase.OnMouseDown(e) : Finally : DelUsuario = False : End Try
        End Sub

        Protected Overrides Sub OnKeyDown(e As System.Windows.Forms.KeyEventArgs)
            DelUsuario = True
            Try : MyBase.OnKeyDown(e) : Finally : DelUsuario = False : End Try
        End Sub

        Protected Overrides Sub OnSelecting(e As System.Windows.Forms.TabControlCancelEventArgs)
            If DelUsuario AndAlso e.TabPage IsNot Nothing AndAlso Not e.TabPage.Enabled Then e.Cancel = True
            MyBase.OnSelecting(e)
        End Sub
    End Class
End Namespace
