' I-01, the users' table check: with a password of its own (stored through the program's Encriptacion, as the
' users' screen stores it), a wrong one is refused and Introducción stays open; the right one then logs in.
Public Class Clave
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
        Emp.Valor("Update FEmpres set nombre='Mi empresa'") ' "001-Su empresa " alone would log in without asking
        Emp.Vincular("001-Mi empresa")
        Emp.Valor("Update ZUsuarios set Contraseña=@p0", UI(Function() Llamar("Encriptacion", "secreta", "SISTEMAS INFORMACION")))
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

' I-01 with several users (rango above 15): the password picks the user among ZUsuarios; a second user is written the
' way the users' screen writes one (Datosempresa.3.vb: Encriptacion of each field, rango = count of permission rows).
Public Class ClaveVariosUsuarios
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
        Emp.Valor("Update FEmpres set nombre='Mi empresa'")
        Emp.Vincular("001-Mi empresa")
        UI(Sub()
               Emp.Valor("Insert into ZUsuarios (Usuario, Contraseña) values (@p0, @p1)", C("Pedro"), C("clave2"))
               Emp.Valor("Insert into ZPermisos (PUsuario, PModulo, PTipo, PObsNombre, PObsDetalle) values (@p0, @p1, @p2, @p3, @p3)", C("Pedro"), C("VentasVenta"), C("C", "roVentasVenta"), C(""))
               Emp.Valor("Update FEmpres set rango=@p0", C(CStr(Emp.Valor("Select count(*) from ZUsuarios, ZPermisos where PUsuario=Usuario"))))
           End Sub)
    End Sub

    Private Shared Function C(Texto As String, Optional Clave As String = "SISTEMAS INFORMACION") As Object
        Return Llamar("Encriptacion", Texto, Clave)
    End Function

    <Fact> Sub I01_LaClaveEligeAlUsuario()
        UI(Sub()
               Responder(Function(f) f.Name = "Introducción",
                         Sub(f)
                             Ctl(Of TextBox)(f, "TextRango").Text = "mala"
                             Boton(f, "cmdOK").PerformClick()
                             Ctl(Of TextBox)(f, "TextRango").Text = "clave2"
                             Boton(f, "cmdOK").PerformClick()
                         End Sub)
               Dim P = Ingresar()
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": Clave de acceso incorrecta."))
               Assert.EndsWith("Usuario: Pedro", Ctl(Of StatusStrip)(P, "StatusBar1_AE").Items(1).Text)
               Dim Permisos = CType(Glob("SeguridadR"), String(,)) ' the chosen user's permission, decoded with its own key
               Assert.Equal({"Pedro", "C"}, {Permisos(0, 0), Permisos(0, 1)})
               Assert.Equal("VentasVenta", CType(Glob("SeguridadT"), String())(0))
           End Sub)
    End Sub
End Class
