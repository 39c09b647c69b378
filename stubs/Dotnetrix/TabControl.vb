' Stand-in for the Dotnetrix tab control (Dotnetrix.Controls.TabControl): the program uses it as a plain
' Windows Forms TabControl, so it is one.
Namespace Dotnetrix.Controls
    Public Class TabControl
        Inherits System.Windows.Forms.TabControl
    End Class
End Namespace
