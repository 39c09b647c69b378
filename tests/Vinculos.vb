' I-02 add a company link (CmAdd, through its OpenFileDialog), I-03 remove one (CmDel); Introducción is held open
' by a company named other than the first-run "001-Su empresa ".
Public Class Vinculos
    Implements IClassFixture(Of Empresa), IDisposable
    Private ReadOnly Emp As Empresa, Otra As Empresa

    Sub New(e As Empresa)
        Emp = e
        Emp.Valor("Update FEmpres set nombre='Mi empresa'")
        Otra = New Empresa()
        Otra.Valor("Update FEmpres set nro='002', nombre='Otra'")
        Emp.Vincular("001-Mi empresa")
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Otra.Dispose()
    End Sub

    Private Shared Function Vinculos() As String()
        Dim T = GetAllSettings("EC Gestión", "Settings")
        Return Enumerable.Range(0, T.GetLength(0)).Select(Function(i) T(i, 0) & "=" & T(i, 1)).OrderBy(Function(x) x).ToArray()
    End Function

    <Fact> Sub I02_AgregaVinculo()
        Dim Filas As String() = Nothing
        UI(Sub()
               Responder(Function(f) f.Name = "Introducción",
                         Sub(f)
                             Boton(f, "CmAdd").PerformClick()
                             Filas = Ctl(Of DataGridView)(f, "DGV").Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("DGVNombre").Value & "=" & r.Cells("DGVRuta").Value).ToArray()
                             Boton(f, "cmdOK").PerformClick()
                         End Sub)
               Responder(Function(f) f.Text = "Seleccione la base 'Externa.mdb':",
                         Sub(f)
                             f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = Otra.Externa
                             f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                         End Sub)
               Dim P = Ingresar()
               Assert.Equal({"001-Mi empresa=" & Emp.Externa, "002-Otra=" & Otra.Externa}, Filas)
               Assert.Equal({"001-Mi empresa=" & Emp.Externa, "002-Otra=" & Otra.Externa}, Vinculos())
               Assert.Equal("EC-Gestión - 002- Otra", P.Text)
           End Sub)
    End Sub

    <Fact> Sub I03_QuitaVinculo()
        UI(Sub()
               SaveSetting("EC Gestión", "Settings", "002-Otra", Otra.Externa)
               Responder(Function(f) f.Name = "Introducción",
                         Sub(f)
                             Dim G = Ctl(Of DataGridView)(f, "DGV")
                             G.CurrentCell = G.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("DGVNombre").Value = "002-Otra").Cells("DGVNombre")
                             Responder(DialogResult.Yes)
                             Boton(f, "CmDel").PerformClick()
                             Assert.Equal({"001-Mi empresa"}, G.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("DGVNombre").Value)))
                             Boton(f, "cmdOK").PerformClick()
                         End Sub)
               Dim P = Ingresar()
               Assert.Equal({"001-Mi empresa=" & Emp.Externa}, Vinculos())
               Assert.Contains(Mensajes, Function(m) m.Contains("eliminar el vínculo a la base de datos de 002-Otra"))
               Assert.Equal("EC-Gestión - 001- Mi empresa", P.Text)
           End Sub)
    End Sub
End Class
