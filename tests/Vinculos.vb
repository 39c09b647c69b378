' I-02 add a company link (CmAdd), I-03 remove one (CmDel), on Introducción held open by two companies.
Public Class Vinculos
    Implements IClassFixture(Of Empresa)
    Private ReadOnly Emp As Empresa

    Sub New(e As Empresa)
        Emp = e
        Emp.Valor("Update FEmpres set nombre='Mi empresa'")
        Emp.Vincular("001-Mi empresa")
    End Sub

    <Fact> Sub Explora()
        UI(Sub()
               Responder(Function(f) f.Name = "Introducción", Sub(f) Boton(f, "CmAdd").PerformClick())
               Responder(Function(f) True, Sub(f)
                                              Console.WriteLine("DLG " & f.GetType().FullName & " " & f.Text)
                                              Dump(f, "")
                                              f.DialogResult = DialogResult.Cancel
                                          End Sub)
               Try : Ingresar() : Catch ex As Exception : Console.WriteLine(ex.Message) : End Try
           End Sub)
    End Sub
    Sub Dump(c As Control, ind As String)
        For Each h As Control In c.Controls
            Console.WriteLine(ind & h.GetType().Name & " name=" & h.Name & " text=" & h.Text)
            Dump(h, ind & "  ")
        Next
    End Sub
End Class
