' Start-up jobs (jobs.md §1): I-01 choose the company and log in.
Public Class Arranque
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
        ' The name keeps its trailing space, and the title and status panel checked below keep it
        ' too, with a space added after the number's dash.
        Emp.Vincular("001-Su empresa ")
    End Sub

    <Fact> Sub I01_EligeEmpresaEIngresa()
        UI(Sub()
               Dim P = Ingresar()
               Assert.Equal("EC-Gestión - 001- Su empresa ", P.Text)
               Assert.Equal("001- Su empresa ", Menu(P, "_StatusBar1_Panel4").Text)
               Assert.Equal("001", Glob("NroEmpresa"))
               ' Once logged in, both the sales and the purchases modules must be enabled.
               Assert.True(Menu(P, "ModVentas").Enabled AndAlso Menu(P, "ModCompras").Enabled)
           End Sub)
    End Sub
End Class
