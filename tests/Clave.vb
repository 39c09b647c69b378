' I-01, the users' table check: with a password of its own (set through the users' screen), a wrong one is refused
' and Introducción stays open; the right one then logs in.
Public Class Clave
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
        Emp.Valor("Update FEmpres set nombre='Mi empresa'") ' "001-Su empresa " alone would log in without asking
        Emp.Vincular("001-Mi empresa")
        EmpresaConNombre.ClaveDelAdministrador(Emp, "secreta")
    End Sub

    <Fact> Sub I01_ClaveIncorrectaRechazada()
        Dim AbiertaTrasMala As Boolean, TituloTrasMala As String = Nothing
        UI(Sub()
               Responder(Function(f) f.Name = "Introducción",
                         Sub(f)
                             Ctl(Of TextBox)(f, "TextRango").Text = "mala"
                             Boton(f, "cmdOK").PerformClick()
                             AbiertaTrasMala = f.Visible : TituloTrasMala = Forma("Principal").Text
                             Ctl(Of TextBox)(f, "TextRango").Text = "secreta"
                             Boton(f, "cmdOK").PerformClick()
                         End Sub)
               Dim P = Ingresar()
               Assert.True(AbiertaTrasMala)
               Assert.Equal("EC-Gestión", TituloTrasMala)
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": Clave de acceso incorrecta."))
               Assert.Equal("EC-Gestión - 001- Mi empresa", P.Text)
           End Sub)
    End Sub
End Class
