' I-02 add a company link (CmAdd, through its OpenFileDialog), I-03 remove one (CmDel), I-04 open its folder; Introducción
' is held open by a company named other than the first-run "001-Su empresa ".
Public Class Vinculos
    Implements IClassFixture(Of Empresa), IDisposable
    ''' <summary>
    ''' Emp is the class fixture shared by every test, while Otra is built again for each test
    ''' instance and disposed in Dispose, so each test gets a fresh second company folder.
    ''' </summary>
    Private ReadOnly Emp As Empresa, Otra As Empresa

    Sub New(e As Empresa)
        Emp = e
        Emp.Valor("Update FEmpres set nombre='Mi empresa'")
        Otra = New Empresa()
        ' Otra gets number 002 and name Otra, so linking it yields the key "002-Otra", which sorts
        ' after "001-Mi empresa".
        Otra.Valor("Update FEmpres set nro='002', nombre='Otra'")
        ' This leaves "001-Mi empresa" as the only link present when each test starts; the
        ' Vinculos assertions rely on that.
        Emp.Vincular("001-Mi empresa")
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        ' Only Otra is disposed here, because Emp belongs to the fixture and outlives this
        ' instance.
        Otra.Dispose()
    End Sub

    Private Shared Function Vinculos() As String()
        ' GetAllSettings returns rows of key and value; the display keys Letra, Fondo and Opacidad
        ' are dropped so only company links remain, formatted key=path and sorted so assertions
        ' don't depend on storage order.
        Dim T = GetAllSettings("EC Gestión", "Settings")
        Return Enumerable.Range(0, T.GetLength(0)).Where(Function(i) Not {"Letra", "Fondo", "Opacidad"}.Contains(T(i, 0))).Select(Function(i) T(i, 0) & "=" & T(i, 1)).OrderBy(Function(x) x).ToArray()
    End Function

    ''' <summary>Answers CmAdd's OpenFileDialog (Mono's own dialog form) with this file.</summary>
    Private Shared Sub Elegir(Archivo As String)
        Responder(Function(f) f.Text = "Seleccione la base 'Externa.mdb':",
                  Sub(f)
                      ' The exact-type check skips ComboBox subclasses, and the empty Text picks
                      ' the file-name box among the plain ones.
                      f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = Archivo
                      f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                  End Sub)
    End Sub

    ''' <summary>CmAdd refuses a file not named Externa.mdb and a company already in the list; neither is linked.</summary>
    <Fact> Sub I02_RechazaOtroArchivoYEmpresaYaVinculada()
        ' Filas is filled inside the handler and checked only after Ingresar returns.
        Dim Filas As String() = Nothing
        UI(Sub()
               Responder(Function(f) f.Name = "Introducción",
                         Sub(f)
                             ' The first click's chooser gets Herramientas.mdb and is refused by
                             ' name; the second gets Emp.Externa and is refused as already linked.
                             Boton(f, "CmAdd").PerformClick()
                             Boton(f, "CmAdd").PerformClick()
                             Filas = Columna(Ctl(Of DataGridView)(f, "DGV"), "DGVRuta")
                             Boton(f, "cmdOK").PerformClick()
                         End Sub)
               ' Answers are queued in the order the dialogs appear: for each click, the chooser
               ' and then the message box it raises.
               Elegir(IO.Path.Combine(Otra.Carpeta, "Herramientas.mdb"))
               Responder(DialogResult.OK)
               Elegir(Emp.Externa)
               Responder(DialogResult.OK)
               Ingresar()
               Assert.Equal({Emp.Externa}, Filas)
               ' Neither refusal wrote a setting, so the only link is still the fixture's.
               Assert.Equal({"001-Mi empresa=" & Emp.Externa}, Vinculos())
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": Debe seleccionar una base de datos denominada 'Externa.mdb'."))
               Assert.Contains(Mensajes, Function(m) m.EndsWith(": La base de datos seleccionada ya se encuentra activa."))
           End Sub)
    End Sub

    ''' <summary>I-01 error path: a linked company whose folder lost its database is refused, the chooser stays.</summary>
    <Fact> Sub I01_EmpresaSinArchivosNoIngresa()
        ' The Perdida folder is never created, so this link points at a database that does not
        ' exist.
        Dim Perdida = IO.Path.Combine(Otra.Carpeta, "Perdida", "Externa.mdb")
        Dim Titulo As String = Nothing
        UI(Sub()
               ' The setting is saved before Introducción opens, so its grid lists the broken
               ' link.
               SaveSetting("EC Gestión", "Settings", "002-Perdida", Perdida)
               Responder(Function(f) f.Name = "Introducción",
                         Sub(f)
                             Dim G = Ctl(Of DataGridView)(f, "DGV")
                             G.CurrentCell = G("DGVNombre", Array.IndexOf(Columna(G, "DGVNombre"), "002-Perdida"))
                             Boton(f, "cmdOK").PerformClick()
                             ' This is read while the chooser is still open; a Principal title
                             ' with no company suffix shows the refused company was not entered.
                             Titulo = Forma("Principal").Text
                             ' Then the valid company is chosen so that Ingresar can finish.
                             G.CurrentCell = G("DGVNombre", Array.IndexOf(Columna(G, "DGVNombre"), "001-Mi empresa"))
                             Boton(f, "cmdOK").PerformClick()
                         End Sub)
               Dim P = Ingresar()
               Assert.Equal("EC-Gestión", Titulo)
               Assert.Contains(Mensajes, Function(m) m.Contains(": La empresa 002-Perdida no contiene los archivos necesarios"))
               Assert.Equal("EC-Gestión - 001- Mi empresa", P.Text)
           End Sub)
    End Sub

    <Fact> Sub I02_AgregaVinculo()
        Dim Filas As String() = Nothing
        UI(Sub()
               Responder(Function(f) f.Name = "Introducción",
                         Sub(f)
                             Boton(f, "CmAdd").PerformClick()
                             Dim G = Ctl(Of DataGridView)(f, "DGV")
                             ' Zip pairs each row's name with its path, so the two grid columns
                             ' are checked together.
                             Filas = Columna(G, "DGVNombre").Zip(Columna(G, "DGVRuta"), Function(n, r) n & "=" & r).ToArray()
                             Boton(f, "cmdOK").PerformClick()
                         End Sub)
               ' Only the chooser is answered; the accepted file adds the row for 002-Otra.
               Elegir(Otra.Externa)
               Dim P = Ingresar()
               Assert.Equal({"001-Mi empresa=" & Emp.Externa, "002-Otra=" & Otra.Externa}, Filas)
               Assert.Equal({"001-Mi empresa=" & Emp.Externa, "002-Otra=" & Otra.Externa}, Vinculos())
               ' The title shows that the newly added company is the one entered with cmdOK.
               Assert.Equal("EC-Gestión - 002- Otra", P.Text)
           End Sub)
    End Sub

    ''' <summary>I-04: the folder button hands the chosen company's folder to Explorer.exe, whose stand-in (stubs/Escritorio)
    ''' passes it to the desktop's opener: here a recording xdg-open put first on the PATH.</summary>
    <Fact> Sub I04_AbreLaCarpetaDeLaEmpresa()
        Dim Abrir = IO.Path.Combine(Otra.Carpeta, "xdg-open"), Abierta = IO.Path.Combine(Otra.Carpeta, "abierta"), Ruta = Environment.GetEnvironmentVariable("PATH")
        ' echo writes the arguments followed by a newline, which is why the final assertion
        ' expects Emp.Carpeta & vbLf.
        IO.File.WriteAllText(Abrir, "#!/bin/sh" & vbLf & "echo ""$@"" > '" & Abierta & "'" & vbLf)
        ' The script must be executable before it can be found through PATH; WaitForExit makes
        ' sure of that before the form runs.
        Process.Start("chmod", "+x """ & Abrir & """").WaitForExit()
        ' Prepending Otra.Carpeta makes this xdg-open win over any system one.
        Environment.SetEnvironmentVariable("PATH", Otra.Carpeta & ":" & Ruta)
        Try
            UI(Sub()
                   Responder(Function(f) f.Name = "Introducción",
                             Sub(f)
                                 Try
                                     Boton(f, "CmVerCarpeta").PerformClick()
                                 Finally
                                     ' Finally clicks cmdOK even if the folder button throws, so
                                     ' the chooser always closes and Ingresar can return.
                                     Boton(f, "cmdOK").PerformClick()
                                 End Try
                             End Sub)
                   Ingresar()
                   ' The opener runs in a separate process, so the test polls for its output file.
                   Esperar(Function() IO.File.Exists(Abierta))
               End Sub)
        Finally
            ' PATH is restored even on failure, so later tests are unaffected.
            Environment.SetEnvironmentVariable("PATH", Ruta)
        End Try
        ' No row was selected, so the folder opened belongs to the grid's current row, the fixture
        ' company.
        Assert.Equal(Emp.Carpeta & vbLf, IO.File.ReadAllText(Abierta))
    End Sub

    <Fact> Sub I03_QuitaVinculo()
        UI(Sub()
               SaveSetting("EC Gestión", "Settings", "002-Otra", Otra.Externa)
               Responder(Function(f) f.Name = "Introducción",
                         Sub(f)
                             Dim G = Ctl(Of DataGridView)(f, "DGV")
                             G.CurrentCell = G("DGVNombre", Array.IndexOf(Columna(G, "DGVNombre"), "002-Otra"))
                             ' The Yes answer is queued before the click because CmDel asks for
                             ' confirmation during the click itself.
                             Responder(DialogResult.Yes)
                             Boton(f, "CmDel").PerformClick()
                             ' The grid drops the row at once, before cmdOK.
                             Assert.Equal({"001-Mi empresa"}, Columna(G, "DGVNombre"))
                             Boton(f, "cmdOK").PerformClick()
                         End Sub)
               Dim P = Ingresar()
               Assert.Equal({"001-Mi empresa=" & Emp.Externa}, Vinculos())
               Assert.Contains(Mensajes, Function(m) m.Contains("eliminar el vínculo a la base de datos de 002-Otra"))
               Assert.Equal("EC-Gestión - 001- Mi empresa", P.Text)
           End Sub)
    End Sub
End Class
