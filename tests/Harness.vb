' Test harness: the program's own start-up and forms, run on one UI thread on a fresh company folder (LANG es_AR, whose
' short date the program's Principal_Load sets as it runs).
'
'  Public Class MisTests : Implements IClassFixture(Of Empresa)          ' a fresh company folder per class:
'      Private ReadOnly Emp As Empresa                                   ' *.mdb made by sqlite3 from the SQL files,
'      Sub New(e As Empresa) : Emp = e : End Sub                          ' linked in the registry as "001-Su empresa "
'      <Fact> Sub Algo()
'          UI(Sub()                                                        ' every form step inside UI(...)
'                 Dim P = Ingresar()                                       ' Principal shown, Introducción passed (admin),
'                 Responder(Function(f) f.Name = "MiForm",                 '   ArrancaSistema run: logged in
'                           Sub(f) Boton(f, "Aceptar").PerformClick())     ' queued BEFORE the step that opens the modal
'                 Responder(DialogResult.Yes)                              ' the next MsgBox/MessageBox answered Yes
'                 Pulsar(Menu(P, "MiMenu"))                         ' menu item / toolbar button, as the user does
'                 Assert.Contains(Mensajes, Function(m) m.EndsWith(": texto"))  ' "title: text" of each modal seen
'                 Assert.Equal(1L, Emp.Valor("Select count(*) from T where a=@p0", "x"))  ' the db, read with SQLite
'             End Sub)
'      End Sub
'  End Class
'
'  A modal form (ShowDialog, MsgBox, file dialog) gets the first queued Responder whose condition fits it, run from
'  the message loop; one with none is closed with Cancel, and one still open after 60 s is disposed and fails the test.
'  A UI(...) still busy after 3 min fails, and so does every later one (the UI thread, and Mono's X11 with it, is stuck).
'  A form shown modeless (MuestraForm) is reached with Forma("Nombre"), the program's default instance (My.Forms).
'  Ctl(Of T)(form, "Nombre") finds a control, Boton a button, Columna(grid, "Col") a column's shown values;
'  Glob("Nombre") reads and Llamar("Función", args) calls the module Declaraciones (ConectarBD, Encriptacion...).
'  Emp.Vincular("nnn-Nombre") relinks the company; a name other than "001-Su empresa " keeps Introducción open.
'  tests/run runs the runner from beside Gestión.exe, with its date, in a HOME of its own (Mono's registry); stubs/Escritorio
'  (Calc.exe, Explorer.exe) is on the PATH, as `bash start` puts it; Ajuste sets a setting of the program's config.
'  The program's `End` (users' table adulterated, a wrong password outside Ingresar, no company left) ends the run.
Imports System.Reflection
Imports System.Threading
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>A company folder with the database files made by sqlite3 from the program's SQL, registered as the only company.</summary>
Public Class Empresa
    Implements IDisposable
    Public ReadOnly Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "gestest-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Property Externa As String
        Get
            Return IO.Path.Combine(Carpeta, "Externa.mdb")
        End Get
    End Property

    Shared Sub New()
        Environment.SetEnvironmentVariable("PATH", IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Empresa).Assembly.Location), "..", "..", "..", "stubs", "Escritorio")) & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    Public Sub New()
        Dim Raiz = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Empresa).Assembly.Location), "..", "..", ".."))
        IO.Directory.CreateDirectory(Carpeta)
        For Each Fich In IO.Directory.GetFiles(IO.Path.Combine(Raiz, "002_Gestin", "src"), "*.sql").Concat(IO.Directory.GetFiles(IO.Path.Combine(Raiz, "001_AFIPWSClient", "src"), "*.sql"))
            Using P = Process.Start(New ProcessStartInfo("sqlite3", """" & IO.Path.Combine(Carpeta, IO.Path.GetFileNameWithoutExtension(Fich) & ".mdb") & """ "".read '" & Fich & "'""") With {.UseShellExecute = False})
                P.WaitForExit()
                If P.ExitCode <> 0 Then Throw New Exception("sqlite3 failed on " & Fich)
            End Using
        Next
        Vincular("001-Su empresa ")
    End Sub

    ''' <summary>Leaves this company as the only link in the program's company list (as its CmAdd saves it).</summary>
    Public Sub Vincular(Nombre As String)
        UI(Sub()
               Try : DeleteSetting("EC Gestión", "Settings") : Catch : End Try
               SaveSetting("EC Gestión", "Settings", Nombre, Externa)
           End Sub)
    End Sub

    ''' <summary>First cell of a query on the company's database, read straight with SQLite.</summary>
    Public Function Valor(Consulta As String, ParamArray Args() As Object) As Object
        Using Cn As New SqliteConnection("Data Source=" & Externa), Cmd = Cn.CreateCommand()
            Cn.Open()
            Cmd.CommandText = Consulta
            For i = 0 To Args.Length - 1 : Cmd.Parameters.AddWithValue("@p" & i, Args(i)) : Next
            Return Cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The company's certificate and key for the tax office's services (ECProducción.crt, ECPrivada.key), made with
    ''' openssl as the README says. A key with a component below its full size is dropped by Mono's CopyWithPrivateKey (it
    ''' re-encodes it as DER that BoringSSL refuses): one without is taken.</summary>
    Public Sub Certificado()
        Dim Clave = IO.Path.Combine(Carpeta, "ECPrivada.key")
        If IO.File.Exists(Clave) Then Return
        Do : Openssl("genrsa -traditional -out """ & Clave & """ 2048")
        Loop Until Text.RegularExpressions.Regex.Matches(Openssl("asn1parse -in """ & Clave & """"), "l= *(12[89]|25[67]) prim").Count = 7
        Openssl("req -new -x509 -key """ & Clave & """ -out """ & IO.Path.Combine(Carpeta, "ECProducción.crt") & """ -days 730 -subj /CN=prueba")
    End Sub

    Private Shared Function Openssl(Argumentos As String) As String
        Using P = Process.Start(New ProcessStartInfo("openssl", Argumentos) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
            Openssl = P.StandardOutput.ReadToEnd() : P.StandardError.ReadToEnd() : P.WaitForExit()
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        UI(Sub()
               For Each F In Application.OpenForms.Cast(Of Form).ToList() : F.Dispose() : Next
           End Sub)
        Try : IO.Directory.Delete(Carpeta, True) : Catch : End Try
    End Sub
End Class

Public Module Harness
    Private Trabajos As Concurrent.BlockingCollection(Of Action)
    Private HiloUI As Thread, Plazo As Date, Atascado As String
    Private Reloj As Windows.Forms.Timer
    Private ReadOnly Vistos As New HashSet(Of Form)
    Private ReadOnly Fallos As New List(Of Exception)
    Private ReadOnly Respuestas As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    ''' <summary>Title and text of every modal form seen, in order ("Título: texto").</summary>
    Public ReadOnly Mensajes As New List(Of String)
    Public ReadOnly Programa As Assembly = Assembly.Load("Gestión")

    ''' <summary>Runs the action on the one UI thread and waits; its exception is thrown here.</summary>
    Public Sub UI(Accion As Action)
        If Thread.CurrentThread Is HiloUI Then Accion() : Return
        If Atascado IsNot Nothing Then Throw New TimeoutException("UI thread stuck since: " & Atascado) ' Mono's X11 layer is stuck with it
        SyncLock Mensajes
            If HiloUI Is Nothing Then
                Dim Cola As New Concurrent.BlockingCollection(Of Action)
                Trabajos = Cola
                HiloUI = New Thread(Sub()
                                        ' An exception the program leaves in an event fails the test (Mono would show a dialog).
                                        AddHandler Application.ThreadException, Sub(s, e) Fallos.Add(e.Exception)
                                        Reloj = New Windows.Forms.Timer With {.Interval = 100}
                                        AddHandler Reloj.Tick, AddressOf Vigila
                                        For Each T In Cola.GetConsumingEnumerable() : T() : Next
                                    End Sub) With {.IsBackground = True}
                HiloUI.SetApartmentState(ApartmentState.STA)
                HiloUI.Start()
            End If
        End SyncLock
        Dim Fallo As Exception = Nothing, Listo As New ManualResetEventSlim()
        Trabajos.Add(Sub()
                         Mensajes.Clear() : Respuestas.Clear() : Vistos.Clear() : Fallos.Clear() : Plazo = Now.AddSeconds(60) : Reloj.Start()
                         Try : Accion() : Catch ex As Exception : Fallo = ex : End Try
                         If Fallos.Count > 0 Then Fallo = Fallos(0) ' a failed dialog answer comes first: it is the cause
                         Reloj.Stop()
                         For Each F In Vistos.Where(Function(x) Not x.IsDisposed) : F.Dispose() : Next ' Mono crashes finalizing a form left undisposed
                         Listo.Set()
                     End Sub)
        If Not Listo.Wait(TimeSpan.FromMinutes(3)) Then
            Atascado = New StackTrace().GetFrames().Select(Function(f) f.GetMethod()).FirstOrDefault(Function(m) m.GetCustomAttributes(GetType(FactAttribute), True).Any())?.Name & " " & String.Join(" | ", Mensajes)
            Throw New TimeoutException("UI work did not end: " & String.Join(" | ", Mensajes))
        End If
        If Fallo IsNot Nothing Then Throw New Exception(Fallo.Message, Fallo)
    End Sub

    ''' <summary>UI(...) that returns a value.</summary>
    Public Function UI(Of T)(Funcion As Func(Of T)) As T
        Dim R As T
        UI(Sub() R = Funcion())
        Return R
    End Function

    ''' <summary>The next modal form that fits Cuando gets Accion (run from the message loop), once.</summary>
    Public Sub Responder(Cuando As Func(Of Form, Boolean), Accion As Action(Of Form))
        Respuestas.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Cuando, Accion))
    End Sub

    ''' <summary>The next message box gets this answer (Yes, No, OK...).</summary>
    Public Sub Responder(Resultado As DialogResult)
        Responder(Function(f) f.GetType().Name = "MessageBoxForm", Sub(f) f.DialogResult = Resultado)
    End Sub

    Private Sub Vigila(sender As Object, e As EventArgs)
        If Now > Plazo Then ' a modal left open: dispose it so the test ends and fails
            Plazo = Date.MaxValue
            Fallos.Add(New TimeoutException("Dialog left open: " & String.Join(" | ", Mensajes)))
            For Each F In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList() : F.Dispose() : Next
        End If
        For Each F In Application.OpenForms.Cast(Of Form).ToList()
            If F.Modal AndAlso F.Visible AndAlso Vistos.Add(F) Then
                Dim Texto = TryCast(F.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(F), String)
                Mensajes.Add(F.Text & ": " & If(Texto, F.Name))
                Dim R = Respuestas.FirstOrDefault(Function(x) x.Key(F))
                Dim Forma = F
                If R.Key Is Nothing Then
                    F.BeginInvoke(New Action(Sub() Forma.DialogResult = DialogResult.Cancel))
                Else
                    Respuestas.Remove(R)
                    F.BeginInvoke(New Action(Sub()
                                                 Try : R.Value.Invoke(Forma) : Catch ex As Exception : Fallos.Add(ex) : End Try
                                             End Sub))
                End If
            End If
        Next
    End Sub

    ''' <summary>Pumps the UI messages until Condicion holds (or fails after Segundos).</summary>
    Public Sub Esperar(Condicion As Func(Of Boolean), Optional Segundos As Integer = 20)
        Dim Fin = Now.AddSeconds(Segundos)
        Do Until Condicion()
            If Now > Fin Then Throw New TimeoutException("Condition not met; dialogs: " & String.Join(" | ", Mensajes))
            Application.DoEvents() : Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>The program's default instance of a form (My.Forms.Nombre).</summary>
    Public Function Forma(Nombre As String) As Form
        Dim Formas = Programa.GetType("Gestión.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return Formas.GetType().GetProperty(Nombre).GetValue(Formas)
    End Function

    Public Function Ctl(Of T As Class)(Padre As Control, Nombre As String) As T
        Dim C = Padre.Controls.Find(Nombre, True)
        If C.Length = 0 Then Throw New ArgumentException("No control " & Nombre & " in " & Padre.Name)
        Return TryCast(C(0), T)
    End Function

    ''' <summary>The formatted values of one column of a grid, row by row.</summary>
    Public Function Columna(Grilla As DataGridView, Nombre As String) As String()
        Return Enumerable.Range(0, Grilla.RowCount).Select(Function(i) CStr(Grilla(Nombre, i).FormattedValue)).ToArray()
    End Function

    ''' <summary>The one row of the grid whose cell of that column holds Valor.</summary>
    Public Function Fila(Grilla As DataGridView, Nombre As String, Valor As String) As DataGridViewRow
        Return Grilla.Rows.Cast(Of DataGridViewRow).Single(Function(x) Convert.ToString(x.Cells(Nombre).Value) = Valor)
    End Function

    Public Function Boton(Padre As Control, Nombre As String) As Button
        Return Ctl(Of Button)(Padre, Nombre)
    End Function

    ''' <summary>A menu item or toolbar button of a form, by name, searched through every ToolStrip of the form.</summary>
    Public Function Menu(F As Form, Nombre As String) As ToolStripItem
        For Each TS In Todos(F).OfType(Of ToolStrip)()
            Dim I = TS.Items.Find(Nombre, True)
            If I.Length > 0 Then Return I(0)
        Next
        Throw New ArgumentException("No menu item " & Nombre)
    End Function

    ''' <summary>A menu item down its path of drop-downs (Mono's Items.Find does not look inside drop-downs).</summary>
    Public Function Item(P As Form, ParamArray Ruta() As String) As ToolStripItem
        Dim I = Menu(P, Ruta(0))
        For Each N In Ruta.Skip(1) : I = DirectCast(I, ToolStripMenuItem).DropDownItems(N) : Next
        Return I
    End Function

    ''' <summary>A control of a form by its field or property name (some forms' controls have no Name).</summary>
    Public Function Campo(Of T)(F As Form, Nombre As String) As T
        Const Todo = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim P = F.GetType().GetProperty(Nombre, Todo)
        Return If(P IsNot Nothing, P.GetValue(F), F.GetType().GetField(Nombre, Todo).GetValue(F))
    End Function

    ''' <summary>Chooses the first item of a combo (a ComboBox or a ToolStripComboBox) that starts with Comienzo.</summary>
    Public Sub Elegir(Combo As Object, Comienzo As String)
        Combo.SelectedIndex = CType(Combo.Items, IList).Cast(Of Object).ToList().FindIndex(Function(x) x.ToString().StartsWith(Comienzo))
    End Sub

    ''' <summary>Types a value into a grid cell as the user does (edit, value, leave the cell); Mono needs the editing control.</summary>
    Public Sub Tipear(DGV As DataGridView, Columna As String, Fila As Integer, Valor As String)
        DGV.CurrentCell = DGV(Columna, Fila) : Application.DoEvents() : DGV.BeginEdit(True) : DGV.EditingControl.Text = Valor : DGV.EndEdit()
    End Sub

    ''' <summary>A test of a full-version function begins behind the licence check: the in-memory Liberado of a licensed copy,
    ''' then the program's own ActualizaPeriodo enables the main window's menus as it does for a licensed copy.</summary>
    Public Sub Licenciada()
        Modulo.GetField("Liberado").SetValue(Nothing, True)
        Llamar("ActualizaPeriodo")
    End Sub

    ''' <summary>Clicks a menu item or toolbar button as the user can: a disabled one fails the test (Mono's PerformClick
    ''' does not look at Enabled).</summary>
    Public Sub Pulsar(I As ToolStripItem)
        Assert.True(I.Enabled, I.Name & " is disabled")
        I.PerformClick()
    End Sub

    ''' <summary>Sets a setting of the program's config (appSettings: ServidorActualizaciones...) as the program then reads it.</summary>
    Public Sub Ajuste(Clave As String, Valor As String)
        Dim Sistema = GetType(Configuration.ConfigurationManager).GetField("configSystem", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim C As Configuration.Configuration = Sistema.GetType().GetProperty("Configuration", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Sistema) ' Mono's, in memory
        C.AppSettings.Settings.Remove(Clave) : C.AppSettings.Settings.Add(Clave, Valor)
    End Sub

    ''' <summary>Runs Accion and returns the path of the one PDF file it wrote in the program's folder for documents (MiEscPath).</summary>
    Public Function NuevoPdf(Accion As Action) As String
        Dim Antes = IO.Directory.GetFiles(CStr(Glob("MiEscPath")), "*.pdf")
        Accion()
        Dim Nuevo = Assert.Single(IO.Directory.GetFiles(CStr(Glob("MiEscPath")), "*.pdf").Except(Antes))
        Assert.StartsWith("%PDF", IO.File.ReadAllText(Nuevo))
        Return Nuevo
    End Function

    ''' <summary>Every control inside C, at any depth.</summary>
    Public Iterator Function Todos(C As Control) As IEnumerable(Of Control)
        For Each H As Control In C.Controls
            Yield H
            For Each N In Todos(H) : Yield N : Next
        Next
    End Function

    Private ReadOnly Property Modulo As Type
        Get
            Return Programa.GetType("Gestión.Declaraciones")
        End Get
    End Property

    ''' <summary>A global of the module Declaraciones (Usuario, MiRuta, NroEmpresa...).</summary>
    Public Function Glob(Nombre As String) As Object
        Return Modulo.GetField(Nombre, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
    End Function

    ''' <summary>Calls a function of the module Declaraciones (ConectarBD, Encriptacion...).</summary>
    Public Function Llamar(Nombre As String, ParamArray Args() As Object) As Object
        Return Modulo.InvokeMember(Nombre, BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static, Nothing, Nothing, Args)
    End Function

    ''' <summary>The program's start, afresh (open forms are disposed first): shows Principal, whose Shown opens Introducción; waits until the login has run
    ''' ArrancaSistema (the title shows the company). Dialogs on the way are answered as queued with Responder.</summary>
    Public Function Ingresar() As Form
        For Each F In Application.OpenForms.Cast(Of Form).ToList() : F.Dispose() : Next
        Dim P = Forma("Principal")
        P.Show()
        Esperar(Function() P.Text.StartsWith("EC-Gestión - "))
        Return P
    End Function
End Module
