' Stands in for the Jet engine behind DAO and the Jet OLE DB provider: opens the SQLite file at the
' .mdb path, translates Jet SQL to SQLite, registers Jet's functions (es-AR forms) and converts values.
' Dates are stored as text 'yyyy-MM-dd' or 'yyyy-MM-dd HH:mm:ss', so comparing and sorting them works.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace DAO

    ''' <summary>
    ''' Emulates the Jet engine over SQLite. Abrir registers the assembly's SqliteFunction classes
    ''' once per process and opens the file. Ejecutar and Consultar pass Jet SQL through Traducir,
    ''' which tokenizes it with Tokens and rewrites names, parameters, functions, TOP, aliases and
    ''' the + and - operators before Emitir builds the SQLite text. Leer reads each value by its
    ''' native storage class and then converts whole columns with ComoTipo, using the declared type
    ''' or, failing that, the values found. Insertar, Actualizar and Fila write and reread single
    ''' rows by rowid, which Actualizable places first in an updatable recordset. The es-AR culture
    ''' EsAR is shared by the conversions and by the SQL functions that Llamar serves.
    ''' </summary>
    Friend Module Jet
        Friend ReadOnly EsAR As CultureInfo = CrearCultura()
        Private ReadOnly FechaIso As New Regex("^\d{4}-\d\d-\d\d( \d\d:\d\d:\d\d)?$")
        Private _registradas As Boolean

        Private Function CrearCultura() As CultureInfo
            Dim c = CType(New CultureInfo("es-AR").Clone(), CultureInfo)
            c.NumberFormat.NumberGroupSeparator = "."
            c.NumberFormat.NumberDecimalSeparator = ","
            c.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            c.DateTimeFormat.LongTimePattern = "HH:mm:ss"
            c.DateTimeFormat.DateSeparator = "/"
            Return c
        End Function

        Friend Class Resultado
            Public Nombres As New List(Of String)
            Public Declarados As New List(Of String)
            Public Tipos As New List(Of Type)
            Public Filas As New List(Of Object())
            Public RowIds As New List(Of Long)
            Public Tabla As String
        End Class

        ' ---------- files and connections ----------
        Friend Function RutaReal(ByVal ruta As String) As String
            ruta = ruta.Replace("\"c, "/"c)
            If IO.File.Exists(ruta) OrElse Not ruta.Contains("/") Then Return ruta
            ' Windows paths are not case-sensitive: find each part whatever its case.
            Dim partes = ruta.Split("/"c)
            Dim actual = If(ruta.StartsWith("/"), "/", IO.Directory.GetCurrentDirectory())
            For k = 0 To partes.Length - 1
                If partes(k) = "" OrElse partes(k) = "." Then Continue For
                Dim hallado = IO.Directory.EnumerateFileSystemEntries(actual).FirstOrDefault(Function(e) String.Equals(IO.Path.GetFileName(e), partes(k), StringComparison.OrdinalIgnoreCase))
                If hallado Is Nothing Then Return ruta
                actual = hallado
            Next
            Return actual
        End Function

        Friend Function Abrir(ByVal ruta As String) As SqliteConnection
            Registrar()
            Dim real = RutaReal(ruta)
            ' A missing file raises a .NET FileNotFoundException here, whereas DAO's OpenDatabase
            ' raises its trappable error 3024, so a handler that tests for 3024 does not match.
            If Not IO.File.Exists(real) Then Throw New IO.FileNotFoundException("No se encuentra el archivo '" & ruta & "'.", ruta)
            Dim c As New SqliteConnection("Data Source=" & real & ";Version=3;Pooling=False")
            c.Open()
            Return c
        End Function

        Private Sub Registrar()
            If _registradas Then Return
            For Each t In GetType(Jet).Assembly.GetTypes()
                If t.GetCustomAttributes(GetType(SqliteFunctionAttribute), False).Length > 0 Then SqliteFunction.RegisterFunction(t)
            Next
            _registradas = True
        End Sub

        Friend Function Cita(ByVal nombre As String) As String
            Return """" & nombre.Replace("""", """""") & """"
        End Function

        ' ---------- types ----------
        Friend Function TipoSql(ByVal tipo As Integer, ByVal tam As Integer) As String
            Select Case tipo
                Case 1 : Return "BIT"
                Case 2 : Return "TINYINT"
                Case 3 : Return "SMALLINT"
                Case 4 : Return "INTEGER"
                Case 5 : Return "CURRENCY"
                Case 6 : Return "SINGLE"
                Case 7 : Return "DOUBLE"
                Case 8 : Return "DATETIME"
                ' COLLATE NOCASE folds only the ASCII letters A to Z. Pairs such as 'Ñ' and 'ñ' or
                ' 'Á' and 'á' therefore still compare as different here, while Jet's text
                ' comparison ignores their case.
                Case 12 : Return "MEMO COLLATE NOCASE"
                ' SQLite does not enforce the length in VARCHAR(n). A text longer than the field
                ' size is stored whole here, where Jet refuses it with a field-too-small error.
                Case Else : Return "VARCHAR(" & If(tam > 0, tam, 255) & ") COLLATE NOCASE"
            End Select
        End Function

        Friend Function TipoNet(ByVal decl As String) As Type
            If String.IsNullOrEmpty(decl) Then Return Nothing
            Dim d = decl.ToUpperInvariant()
            If d.Contains("CHAR") OrElse d.Contains("TEXT") OrElse d.Contains("MEMO") OrElse d.Contains("CLOB") OrElse d.Contains("STRING") Then Return GetType(String)
            If d.Contains("DATE") OrElse d.Contains("TIME") Then Return GetType(Date)
            If d.Contains("BIT") OrElse d.Contains("BOOL") OrElse d.Contains("YESNO") Then Return GetType(Boolean)
            If d.Contains("TINYINT") OrElse d = "BYTE" Then Return GetType(Byte)
            If d.Contains("SMALLINT") OrElse d = "SHORT" Then Return GetType(Short)
            If d.Contains("INT") OrElse d.Contains("LONG") OrElse d.Contains("COUNTER") Then Return GetType(Integer)
            If d.Contains("SINGLE") OrElse d = "FLOAT4" Then Return GetType(Single)
            ' Jet's Double and Currency
            If d.Contains("CURR") OrElse d.Contains("MONEY") OrElse d.Contains("DEC") OrElse d.Contains("REAL") OrElse d.Contains("FLOA") OrElse d.Contains("DOUB") OrElse d.Contains("NUM") Then Return GetType(Double)
            Return Nothing
        End Function

        Friend Function TipoDao(ByVal t As Type, ByVal decl As String) As Integer
            If t Is GetType(Boolean) Then Return 1
            If t Is GetType(Byte) Then Return 2
            If t Is GetType(Short) Then Return 3
            If t Is GetType(Integer) OrElse t Is GetType(Long) Then Return 4
            If t Is GetType(Decimal) Then Return 5
            If t Is GetType(Single) Then Return 6
            If t Is GetType(Double) Then Return 7
            If t Is GetType(Date) Then Return 8
            If decl IsNot Nothing AndAlso decl.ToUpperInvariant().Contains("MEMO") Then Return 12
            Return 10
        End Function

        Friend Function Tamano(ByVal t As Type, ByVal decl As String) As Integer
            Select Case TipoDao(t, decl)
                Case 1, 2 : Return 1
                Case 3 : Return 2
                Case 4, 6 : Return 4
                Case 12 : Return 0
                Case 10
                    Dim m = Regex.Match(If(decl, ""), "\((\d+)\)")
                    Return If(m.Success, CInt(m.Groups(1).Value), 255)
                Case Else : Return 8
            End Select
        End Function

        Friend Function EsFecha(ByVal v As Object) As Boolean
            Return TypeOf v Is String AndAlso FechaIso.IsMatch(CStr(v))
        End Function

        Friend Function Fecha(ByVal d As Date) As String
            Return If(d.TimeOfDay = TimeSpan.Zero, d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))
        End Function

        ''' Text of the program (es-AR forms) or of the file into a date.
        Friend Function ADate(ByVal v As Object) As Date
            If TypeOf v Is Date Then Return v
            If TypeOf v Is String Then
                Dim s = CStr(v).Trim()
                If FechaIso.IsMatch(s) Then Return Date.Parse(s, CultureInfo.InvariantCulture)
                Return Date.Parse(s, EsAR)
            End If
            Return Date.FromOADate(Convert.ToDouble(v))
        End Function

        ''' A value read from the file or given by the program, as the .NET type of the column.
        Friend Function ComoTipo(ByVal v As Object, ByVal t As Type) As Object
            If v Is Nothing OrElse v Is DBNull.Value OrElse t Is Nothing Then Return If(v, DBNull.Value)
            If t Is GetType(String) Then
                If TypeOf v Is String Then Return v
                Return ATexto(v)
            End If
            If t Is GetType(Date) Then Return ADate(v)
            If t Is GetType(Boolean) Then
                If TypeOf v Is String Then Return CBool(v)
                Return Convert.ToDouble(v) <> 0
            End If
            If TypeOf v Is Date Then v = CDate(v).ToOADate()
            If TypeOf v Is Boolean Then v = If(CBool(v), -1, 0)
            If TypeOf v Is String Then v = Double.Parse(CStr(v), NumberStyles.Any, EsAR)
            If t Is GetType(Integer) AndAlso TypeOf v Is Long AndAlso (CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue) Then Return v
            Return Convert.ChangeType(v, t, CultureInfo.InvariantCulture)
        End Function

        ''' A .NET value as SQLite stores it.
        Friend Function ParaDb(ByVal v As Object) As Object
            If TypeOf v Is Field Then v = CType(v, Field).Value ' rs!x given as a value
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is Date Then Return Fecha(CDate(v))
            If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
            ' A Decimal, such as a Currency amount, is stored and read back as a Double. It does
            ' not keep the exact four-decimal scale of Jet's Currency type, and TipoNet also reads
            ' CURRENCY columns as Double.
            If TypeOf v Is Decimal Then Return CDbl(v)
            Return v
        End Function

        ''' Jet's implicit text form of a value (es-AR).
        Friend Function ATexto(ByVal v As Object) As String
            If EsFecha(v) Then v = ADate(v)
            If TypeOf v Is Date Then
                Dim d = CDate(v)
                If d.TimeOfDay = TimeSpan.Zero Then Return d.ToString("dd/MM/yyyy", EsAR)
                If d.Date = New Date(1899, 12, 30) Then Return d.ToString("HH:mm:ss", EsAR)
                Return d.ToString("dd/MM/yyyy HH:mm:ss", EsAR)
            End If
            If TypeOf v Is Boolean Then Return If(CBool(v), "Verdadero", "Falso")
            Return Convert.ToString(v, EsAR)
        End Function

        ' ---------- running SQL ----------
        Private Function Comando(ByVal conn As SqliteConnection, ByVal sql As String, ByVal params As Dictionary(Of String, Object)) As SqliteCommand
            If conn Is Nothing Then Throw New InvalidOperationException("La base de datos está cerrada.")
            Dim cmd As New SqliteCommand(sql, conn)
            If params IsNot Nothing Then
                For Each kv In params
                    cmd.Parameters.Add(New SqliteParameter("@" & kv.Key, ParaDb(kv.Value)))
                Next
            End If
            Return cmd
        End Function

        Friend Sub Ejecutar(ByVal conn As SqliteConnection, ByVal jetSql As String, ByVal params As Dictionary(Of String, Object), Optional ByVal ignorar As Boolean = False)
            Dim s = Traducir(jetSql, ignorar, False)
            If s.Nada Then Return
            If s.Destino IsNot Nothing Then Conversiones(conn, s.Destino)
            If s.Externo IsNot Nothing Then Bruto(conn, "ATTACH DATABASE '" & RutaReal(s.Externo).Replace("'", "''") & "' AS ext", Nothing)
            Try
                If s.Into IsNot Nothing Then
                    ' SELECT ... INTO: the new table takes the types of the columns or expressions.
                    Dim r = Leer(conn, "SELECT * FROM (" & s.Sql & ") LIMIT 50", params, False)
                    Dim nombres = NombresInto(conn, s, r.Nombres)
                    Dim cols As New List(Of String)
                    For i = 0 To r.Nombres.Count - 1
                        Dim t = If(r.Declarados(i), "")
                        If t = "" AndAlso s.Items IsNot Nothing Then
                            ' the item of this column: the same place, or its alias where "*" stands in the list
                            Dim n = nombres(i).ToLowerInvariant()
                            Dim it = If(s.Items.Count = r.Nombres.Count, s.Items(i), s.Items.FirstOrDefault(Function(x) x.Count > 2 AndAlso x(x.Count - 2).N = "as" AndAlso x.Last.N = n))
                            If it IsNot Nothing Then t = Adivinar(it)
                            If t.StartsWith("?") Then
                                ' a column of a table of the FROM list: its declared type
                                Dim col = t.Substring(Math.Max(1, t.LastIndexOf("."c) + 1))
                                t = ""
                                For Each tabla In s.Desde
                                    Dim defs = Columnas(conn, tabla)
                                    If defs.ContainsKey(col) Then t = defs(col) : Exit For
                                Next
                            End If
                        End If
                        If t = "" AndAlso r.Tipos(i) IsNot Nothing Then t = TipoSql(TipoDao(r.Tipos(i), Nothing), 0)
                        If TipoNet(t) Is GetType(String) AndAlso Not t.ToUpperInvariant().Contains("COLLATE") Then t &= " COLLATE NOCASE"
                        cols.Add(Cita(nombres(i)) & " " & t)
                    Next
                    Bruto(conn, "CREATE TABLE " & s.Into & " (" & String.Join(", ", cols) & ")", Nothing)
                    Bruto(conn, "INSERT INTO " & s.Into & " " & s.Sql, params)
                ElseIf s.InsertarEn IsNot Nothing Then
                    ' INSERT INTO t SELECT ...: Jet matches the columns by name.
                    Dim r = Leer(conn, "SELECT * FROM (" & s.Sql & ") LIMIT 0", params, False)
                    Bruto(conn, s.Prefijo & " INTO " & s.InsertarEn & " (" & String.Join(", ", r.Nombres.Select(AddressOf Cita)) & ") " & s.Sql, params)
                Else
                    Bruto(conn, s.Sql, params)
                End If
            Finally
                If s.Externo IsNot Nothing Then Bruto(conn, "DETACH DATABASE ext", Nothing)
            End Try
        End Sub

        ''' Names of the columns of a SELECT INTO as Jet gives them: a column that a T.* item brings in and that another output
        ''' column also names is "T.col", and the other keeps the name (SQLite names the first "col", the next "col:1").
        Private Function NombresInto(ByVal conn As SqliteConnection, ByVal s As Sentencia, ByVal leidos As List(Of String)) As List(Of String)
            Dim l = leidos.ToList()
            ' the table of the T.* item each column comes from, Nothing for the others
            Dim tablas As New List(Of String)
            For Each it In s.Items
                Dim estrella = it.Count = 1 AndAlso it(0).N IsNot Nothing AndAlso it(0).N.EndsWith(".*")
                Dim n = If(estrella, Columnas(conn, it(0).N.Substring(0, it(0).N.Length - 2)).Count, 1)
                tablas.AddRange(Enumerable.Repeat(If(estrella, it(0).T.Substring(0, it(0).T.Length - 2).Trim(""""c), Nothing), n))
            Next
            If tablas.Count <> l.Count Then Return l
            Dim base = l.Select(Function(x) Regex.Replace(x, ":\d+$", "")).ToList()
            For i = 0 To l.Count - 1
                Dim b = base(i)
                If tablas(i) IsNot Nothing AndAlso base.Where(Function(x) String.Equals(x, b, StringComparison.OrdinalIgnoreCase)).Count() > 1 Then l(i) = tablas(i) & "." & b
            Next
            For i = 0 To l.Count - 1
                Dim b = base(i)
                If tablas(i) Is Nothing AndAlso Not l.Any(Function(x) String.Equals(x, b, StringComparison.OrdinalIgnoreCase)) Then l(i) = b
            Next
            Return l
        End Function

        Friend Sub Bruto(ByVal conn As SqliteConnection, ByVal sql As String, ByVal params As Dictionary(Of String, Object))
            Using cmd = Comando(conn, sql, params)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' Jet converts a value written into a date or number column to the column's type (text dates read in es-AR,
        ''' '' and what can't be read become Null): this connection's triggers on the table do it after each INSERT and UPDATE.
        Private Sub Conversiones(ByVal conn As SqliteConnection, ByVal tabla As String)
            Using cmd = Comando(conn, "SELECT count(*) FROM sqlite_temp_master WHERE type='trigger' AND name='" & ("jet_c_" & tabla).Replace("'", "''") & "'", Nothing)
                If CLng(cmd.ExecuteScalar()) > 0 Then Return
            End Using
            Dim conds As New List(Of String), sets As New List(Of String)
            For Each c In Columnas(conn, tabla)
                Dim t = TipoNet(c.Value), n = Cita(c.Key)
                If t Is GetType(Date) Then
                    conds.Add("(typeof(new." & n & ")='text' AND new." & n & " NOT GLOB '[0-9][0-9][0-9][0-9]-[0-9][0-9]-[0-9][0-9]*')")
                    sets.Add(n & "=jet_asignar(" & n & ",'D')")
                ElseIf t IsNot Nothing AndAlso t IsNot GetType(String) AndAlso t IsNot GetType(Boolean) Then
                    conds.Add("typeof(new." & n & ")='text'")
                    sets.Add(n & "=jet_asignar(" & n & ",'N')")
                End If
            Next
            If sets.Count = 0 Then Return
            Dim cuerpo = " ON main." & Cita(tabla) & " WHEN " & String.Join(" OR ", conds) & " BEGIN UPDATE " & Cita(tabla) & " SET " & String.Join(", ", sets) & " WHERE rowid=new.rowid; END"
            Bruto(conn, "CREATE TEMP TRIGGER " & Cita("jet_c_" & tabla) & " AFTER INSERT" & cuerpo, Nothing)
            Bruto(conn, "CREATE TEMP TRIGGER " & Cita("jet_u_" & tabla) & " AFTER UPDATE" & cuerpo, Nothing)
        End Sub

        Friend Function EsNombreDeTabla(ByVal origen As String) As Boolean
            ' Any whitespace makes the source count as SQL, so a table name with a space inside is
            ' not wrapped in SELECT * FROM here. DAO's OpenRecordset accepts such a table name
            ' directly.
            Return Not Regex.IsMatch(origen.Trim(), "\s")
        End Function

        Friend Function Consultar(ByVal conn As SqliteConnection, ByVal origen As String, ByVal params As Dictionary(Of String, Object), ByVal conRowId As Boolean) As Resultado
            If EsNombreDeTabla(origen) Then origen = "SELECT * FROM [" & origen.Trim().Trim("["c, "]"c) & "]"
            Dim s = Traducir(origen, False, conRowId)
            If s.Tabla IsNot Nothing Then
                Try
                    Dim r = Leer(conn, s.Sql, params, True)
                    r.Tabla = s.Tabla
                    Return r
                Catch ex As SqliteException
                End Try
                s = Traducir(origen, False, False)
            End If
            Return Leer(conn, s.Sql, params, False)
        End Function

        Private Function Leer(ByVal conn As SqliteConnection, ByVal sql As String, ByVal params As Dictionary(Of String, Object), ByVal conRowId As Boolean) As Resultado
            Dim r As New Resultado
            Dim desde = If(conRowId, 1, 0)
            Using cmd = Comando(conn, sql, params), rd = cmd.ExecuteReader()
                For i = desde To rd.FieldCount - 1
                    r.Nombres.Add(rd.GetName(i))
                    Dim decl As String = Nothing
                    Try
                        decl = rd.GetDataTypeName(i)
                    Catch
                    End Try
                    r.Declarados.Add(decl)
                    r.Tipos.Add(TipoNet(decl))
                Next
                Dim stmt = IntPtr.Zero
                While rd.Read()
                    If stmt = IntPtr.Zero Then stmt = Nativa(rd)
                    If conRowId Then r.RowIds.Add(If(rd.IsDBNull(0), -1, rd.GetInt64(0)))
                    Dim fila(r.Nombres.Count - 1) As Object
                    For i = desde To rd.FieldCount - 1
                        fila(i - desde) = Valor(stmt, i)
                    Next
                    r.Filas.Add(fila)
                End While
            End Using
            ' Columns with no declared type take the type of their values.
            For i = 0 To r.Nombres.Count - 1
                If r.Tipos(i) IsNot Nothing Then
                    For Each f In r.Filas
                        Try
                            f(i) = ComoTipo(f(i), r.Tipos(i))
                        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                            f(i) = DBNull.Value ' a value the column's type can't hold ('' in a date): Jet keeps Null there
                        End Try
                    Next
                    Continue For
                End If
                Dim t As Type = Nothing
                For Each f In r.Filas
                    Dim v = f(i)
                    If v Is DBNull.Value Then Continue For
                    Dim tv = If(EsFecha(v), GetType(Date), If(TypeOf v Is Long, GetType(Integer), v.GetType()))
                    If tv Is GetType(Integer) AndAlso (CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue) Then tv = GetType(Double)
                    If t Is Nothing OrElse t Is tv Then
                        t = tv
                    ElseIf (t Is GetType(Integer) OrElse t Is GetType(Double)) AndAlso (tv Is GetType(Integer) OrElse tv Is GetType(Double)) Then
                        t = GetType(Double)
                    Else
                        t = GetType(String)
                    End If
                Next
                r.Tipos(i) = t
                If t IsNot Nothing Then
                    For Each f In r.Filas
                        f(i) = ComoTipo(f(i), t)
                    Next
                End If
            Next
            Return r
        End Function

        Private Declare Function sqlite3_column_type Lib "sqlite3" (ByVal stmt As IntPtr, ByVal i As Integer) As Integer
        Private Declare Function sqlite3_column_int64 Lib "sqlite3" (ByVal stmt As IntPtr, ByVal i As Integer) As Long
        Private Declare Function sqlite3_column_double Lib "sqlite3" (ByVal stmt As IntPtr, ByVal i As Integer) As Double
        Private Declare Function sqlite3_column_text Lib "sqlite3" (ByVal stmt As IntPtr, ByVal i As Integer) As IntPtr
        Private Declare Function sqlite3_column_blob Lib "sqlite3" (ByVal stmt As IntPtr, ByVal i As Integer) As IntPtr
        Private Declare Function sqlite3_column_bytes Lib "sqlite3" (ByVal stmt As IntPtr, ByVal i As Integer) As Integer

        ''' The native statement of the reader, which Mono.Data.Sqlite keeps private: its values are read by their storage class,
        ''' as the reader makes a REAL column Single, throws on a Null of an INTEGER one and cuts text at a NUL character.
        Private Function Nativa(ByVal rd As SqliteDataReader) As IntPtr
            Const F = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            Dim st = GetType(SqliteDataReader).GetField("_activeStatement", F).GetValue(rd)
            Dim h = st.GetType().GetField("_sqlite_stmt", F).GetValue(st)
            Return h.GetType().GetMethods().First(Function(m) m.Name = "op_Implicit" AndAlso m.ReturnType Is GetType(IntPtr)).Invoke(Nothing, {h})
        End Function

        Private Function Valor(ByVal stmt As IntPtr, ByVal i As Integer) As Object
            Dim clase = sqlite3_column_type(stmt, i)
            Select Case clase
                Case 1 : Return sqlite3_column_int64(stmt, i)
                Case 2 : Return sqlite3_column_double(stmt, i)
                Case 3, 4
                    ' the whole length: text the program's Encriptacion makes can hold NUL characters
                    Dim p = If(clase = 3, sqlite3_column_text(stmt, i), sqlite3_column_blob(stmt, i))
                    Dim b(sqlite3_column_bytes(stmt, i) - 1) As Byte
                    If b.Length > 0 Then Runtime.InteropServices.Marshal.Copy(p, b, 0, b.Length)
                    Return If(clase = 3, CObj(Encoding.UTF8.GetString(b)), b)
                Case Else : Return DBNull.Value
            End Select
        End Function

        Private Function Columnas(ByVal conn As SqliteConnection, ByVal tabla As String) As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Using cmd = Comando(conn, "PRAGMA table_info(" & Cita(tabla) & ")", Nothing), rd = cmd.ExecuteReader()
                While rd.Read()
                    d(rd.GetString(1)) = If(rd.IsDBNull(2), "", rd.GetString(2))
                End While
            End Using
            Return d
        End Function

        Private Function Preparar(ByVal conn As SqliteConnection, ByVal tabla As String, ByVal cols As List(Of String), ByVal vals As List(Of Object), ByVal ps As Dictionary(Of String, Object)) As List(Of String)
            Dim defs = Columnas(conn, tabla)
            Dim usadas As New List(Of String)
            For i = 0 To cols.Count - 1
                If Not defs.ContainsKey(cols(i)) Then Continue For
                ps("v" & i) = ComoTipo(vals(i), TipoNet(defs(cols(i))))
                usadas.Add(Cita(cols(i)) & "|@v" & i)
            Next
            Return usadas
        End Function

        Friend Sub Actualizar(ByVal conn As SqliteConnection, ByVal tabla As String, ByVal cols As List(Of String), ByVal vals As List(Of Object), ByVal rowid As Long)
            Dim ps As New Dictionary(Of String, Object)
            Dim u = Preparar(conn, tabla, cols, vals, ps)
            If u.Count = 0 Then Return
            Bruto(conn, "UPDATE " & Cita(tabla) & " SET " & String.Join(", ", u.Select(Function(x) x.Replace("|", "="))) & " WHERE rowid=" & rowid, ps)
        End Sub

        Friend Function Insertar(ByVal conn As SqliteConnection, ByVal tabla As String, ByVal cols As List(Of String), ByVal vals As List(Of Object)) As Long
            Dim ps As New Dictionary(Of String, Object)
            Dim u = Preparar(conn, tabla, cols, vals, ps)
            If u.Count = 0 Then
                Bruto(conn, "INSERT INTO " & Cita(tabla) & " DEFAULT VALUES", Nothing)
            Else
                Bruto(conn, "INSERT INTO " & Cita(tabla) & " (" & String.Join(", ", u.Select(Function(x) x.Split("|"c)(0))) & ") VALUES (" & String.Join(", ", u.Select(Function(x) x.Split("|"c)(1))) & ")", ps)
            End If
            Using cmd = Comando(conn, "SELECT last_insert_rowid()", Nothing)
                Return CLng(cmd.ExecuteScalar())
            End Using
        End Function

        ''' A mark that changes with each change of this connection and each commit of another one to the file.
        Friend Function Version(ByVal conn As SqliteConnection) As String
            Using cmd = Comando(conn, "SELECT total_changes() || '.' || data_version FROM pragma_data_version", Nothing)
                Return CStr(cmd.ExecuteScalar())
            End Using
        End Function

        ''' A row just added, or read again, from its table, with the columns of the recordset.
        Friend Function Fila(ByVal conn As SqliteConnection, ByVal res As Resultado, ByVal rowid As Long, ByVal buffer As Object()) As Object()
            Dim r = Leer(conn, "SELECT * FROM " & Cita(res.Tabla) & " WHERE rowid=" & rowid, Nothing, False)
            Dim f(res.Nombres.Count - 1) As Object
            For i = 0 To f.Length - 1
                Dim n = res.Nombres(i)
                Dim k = r.Nombres.FindIndex(Function(x) String.Equals(x, n, StringComparison.OrdinalIgnoreCase))
                f(i) = ComoTipo(If(k >= 0 AndAlso r.Filas.Count > 0, r.Filas(0)(k), buffer(i)), res.Tipos(i))
            Next
            Return f
        End Function

        ' ---------- Jet SQL to SQLite ----------
        Friend Class Tok
            Public K As Char ' i name, s text, d date, n number, p parameter, o operator, ( ) ,
            Public T As String ' SQLite text
            Public N As String ' lower-case name (K = i)
            Sub New(k As Char, t As String, Optional n As String = Nothing)
                Me.K = k : Me.T = t : Me.N = n
            End Sub
        End Class

        Friend Class Sentencia
            Public Sql As String
            Public Prefijo As String = "INSERT"
            Public Into As String
            Public InsertarEn As String
            Public Externo As String
            Public Tabla As String
            Public Destino As String ' lower-case name of the table an INSERT or UPDATE writes
            Public Items As List(Of List(Of Tok))
            Public Desde As New List(Of String)
            Public Nada As Boolean
        End Class

        Private ReadOnly Claves As New HashSet(Of String)(Split("select from where and or not as on by group order having in between like is case when then else end into values set join left right inner outer union all distinct limit asc desc update delete insert table create drop top exists alter column parameters"))
        Private ReadOnly Funciones As New HashSet(Of String)(Split("left right mid len trim instr val cstr cdbl str format year month day date now datevalue cdate datediff round abs sgn"))

        Private Function Tokens(ByVal sql As String) As List(Of Tok)
            Dim l As New List(Of Tok)
            Dim i = 0, n = sql.Length
            While i < n
                Dim c = sql(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "'"c OrElse c = """"c Then
                    Dim sb As New StringBuilder
                    i += 1
                    While i < n
                        If sql(i) = c Then
                            If i + 1 < n AndAlso sql(i + 1) = c Then sb.Append(c) : i += 2 : Continue While
                            Exit While
                        End If
                        sb.Append(sql(i)) : i += 1
                    End While
                    i += 1
                    Dim lit = sb.ToString() ' SQLite's parser ends a text at a NUL character: such a text goes as its bytes
                    l.Add(New Tok("s"c, If(lit.Contains(ChrW(0)), "CAST(X'" & BitConverter.ToString(Encoding.UTF8.GetBytes(lit)).Replace("-", "") & "' AS TEXT)", "'" & lit.Replace("'", "''") & "'")))
                ElseIf c = "#"c Then
                    Dim j = sql.IndexOf("#"c, i + 1)
                    l.Add(New Tok("d"c, "'" & Fecha(FechaJet(sql.Substring(i + 1, j - i - 1))) & "'"))
                    i = j + 1
                ElseIf Char.IsDigit(c) AndAlso Not EsNombreNumerico(sql, i) Then
                    Dim m = Regex.Match(sql.Substring(i), "^\d+(\.\d+)?([eE][+-]?\d+)?|^\d+\.")
                    l.Add(New Tok("n"c, m.Value))
                    i += m.Length
                ElseIf Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "["c Then
                    Dim partes As New List(Of String), crudo As New List(Of String)
                    Do
                        If i < n AndAlso sql(i) = "["c Then
                            Dim j = sql.IndexOf("]"c, i)
                            crudo.Add(sql.Substring(i + 1, j - i - 1)) : partes.Add(Cita(crudo.Last))
                            i = j + 1
                        ElseIf i < n AndAlso sql(i) = "*"c Then
                            crudo.Add("*") : partes.Add("*") : i += 1
                        Else
                            Dim j = i
                            While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                                j += 1
                            End While
                            Dim p = sql.Substring(i, j - i)
                            crudo.Add(p) : partes.Add(If(Char.IsDigit(p(0)), Cita(p), p))
                            i = j
                        End If
                        If i + 1 < n AndAlso sql(i) = "."c AndAlso (Char.IsLetterOrDigit(sql(i + 1)) OrElse sql(i + 1) = "_"c OrElse sql(i + 1) = "["c OrElse sql(i + 1) = "*"c) Then
                            i += 1
                        Else
                            Exit Do
                        End If
                    Loop
                    l.Add(New Tok("i"c, String.Join(".", partes), String.Join(".", crudo).ToLowerInvariant()))
                ElseIf "<>=!".Contains(c) AndAlso i + 1 < n AndAlso "<>=".Contains(sql(i + 1)) Then
                    l.Add(New Tok("o"c, sql.Substring(i, 2))) : i += 2
                ElseIf c = "("c OrElse c = ")"c OrElse c = ","c Then
                    l.Add(New Tok(c, c.ToString())) : i += 1
                Else
                    l.Add(New Tok("o"c, c.ToString())) : i += 1
                End If
            End While
            Return l
        End Function

        Private Function EsNombreNumerico(ByVal sql As String, ByVal i As Integer) As Boolean
            ' "1.bruto", "1Caja": names of work tables that start with a digit.
            Dim j = i
            While j < sql.Length AndAlso Char.IsDigit(sql(j))
                j += 1
            End While
            Dim palabra = Regex.Match(sql.Substring(j), "^\w*").Value.ToLowerInvariant()
            If palabra <> "" AndAlso Not Claves.Contains(palabra) AndAlso Not Regex.IsMatch(sql.Substring(j), "^[eE][+-]?\d") Then Return True
            Return j + 1 < sql.Length AndAlso sql(j) = "."c AndAlso (Char.IsLetter(sql(j + 1)) OrElse "_*[".Contains(sql(j + 1)))
        End Function

        ''' #...# literal: month/day/year as Jet reads it (day/month when the month can't be one), or ISO.
        Private Function FechaJet(ByVal s As String) As Date
            s = s.Trim()
            Dim m = Regex.Match(s, "^(\d{1,2})[/-](\d{1,2})[/-](\d{2,4})(.*)$")
            If Not m.Success Then Return Date.Parse(s, CultureInfo.InvariantCulture)
            Dim a = CInt(m.Groups(1).Value), b = CInt(m.Groups(2).Value), y = CInt(m.Groups(3).Value)
            If y < 100 Then y += If(y < 30, 2000, 1900)
            Dim d = If(a <= 12, New Date(y, a, b), New Date(y, b, a))
            Dim hora = Regex.Replace(m.Groups(4).Value, "([ap])\.?\s*m\.?", "$1M", RegexOptions.IgnoreCase).Trim().ToUpperInvariant() ' "a. m.", "p. m." of the es-AR text
            If hora <> "" Then d = d.Add(Date.Parse(hora, CultureInfo.InvariantCulture).TimeOfDay)
            Return d
        End Function

        ' The PARAMETERS list; without one and given the connection, as Jet does, each bracketed name that is no table,
        ' column of the tables named or alias (in order of appearance).
        Friend Function Parametros(ByVal sql As String, Optional ByVal conn As SqliteConnection = Nothing) As List(Of String)
            Dim l As New List(Of String)
            Dim t = Tokens(sql)
            If t.Count > 0 AndAlso t(0).N <> "parameters" AndAlso conn IsNot Nothing Then
                Dim conocidos As New HashSet(Of String)(t.Where(Function(x, i) x.K = "i"c AndAlso i > 0 AndAlso (t(i - 1).N = "as" OrElse t(i - 1).N = "into")).Select(Function(x) x.N))
                For Each x In t.Where(Function(y) y.K = "i"c AndAlso Not Claves.Contains(y.N)).Select(Function(y) y.N).Distinct().ToList()
                    Dim cols = Columnas(conn, x)
                    If cols.Count > 0 Then conocidos.Add(x) : conocidos.UnionWith(cols.Keys.Select(Function(c) c.ToLowerInvariant()))
                Next
                For Each x In t
                    If x.K = "i"c AndAlso x.T.StartsWith("""") AndAlso Not x.N.Contains(".") AndAlso Not conocidos.Contains(x.N) AndAlso Not l.Contains(x.N) Then l.Add(x.N)
                Next
            End If
            If t.Count = 0 OrElse t(0).N <> "parameters" Then Return l
            Dim esperaNombre = True
            For i = 1 To t.Count - 1
                If t(i).T = ";" Then Exit For
                If esperaNombre AndAlso t(i).K = "i"c Then l.Add(t(i).N) : esperaNombre = False
                If t(i).K = ","c Then esperaNombre = True
            Next
            Return l
        End Function

        Private Function Cierre(ByVal t As List(Of Tok), ByVal i As Integer) As Integer
            Dim prof = 0
            For j = i To t.Count - 1
                If t(j).K = "("c Then prof += 1
                If t(j).K = ")"c Then prof -= 1 : If prof = 0 Then Return j
            Next
            Return t.Count - 1
        End Function

        Friend Function Traducir(ByVal jetSql As String, ByVal ignorar As Boolean, ByVal conRowId As Boolean) As Sentencia
            Dim s As New Sentencia
            Dim t = Tokens(jetSql)
            Dim pars = Parametros(jetSql)
            If pars.Count > 0 OrElse (t.Count > 0 AndAlso t(0).N = "parameters") Then t.RemoveRange(0, t.FindIndex(Function(x) x.T = ";") + 1)
            While t.Count > 0 AndAlso t.Last.T = ";"
                t.RemoveAt(t.Count - 1)
            End While
            If t.Count = 0 Then s.Nada = True : Return s
            ' names, parameters and functions
            Dim ultima = ""
            For i = 0 To Integer.MaxValue - 1 ' isnull() below adds tokens: the count is read on each turn
                If i >= t.Count Then Exit For
                Dim x = t(i)
                If x.K = "i"c AndAlso Claves.Contains(x.N) Then ultima = x.N
                ' a work table named by digits alone: "from 1", "into 11", "from CPagos, 1"
                If x.K = "n"c AndAlso i > 0 AndAlso x.T.All(AddressOf Char.IsDigit) AndAlso ({"from", "into", "table", "join", "update"}.Contains(t(i - 1).N) OrElse (t(i - 1).K = ","c AndAlso ultima = "from")) Then t(i) = New Tok("i"c, Cita(x.T), x.T)
                If x.K <> "i"c Then Continue For
                Dim sigue = i + 1 < t.Count AndAlso t(i + 1).K = "("c
                If pars.Contains(x.N) Then
                    t(i) = New Tok("p"c, "@" & x.N)
                ElseIf sigue AndAlso x.N = "isnull" Then
                    Dim j = Cierre(t, i + 1)
                    t.Insert(j + 1, New Tok(")"c, ")"))
                    t.Insert(j + 1, New Tok("i"c, "NULL", "null"))
                    t.Insert(j + 1, New Tok("i"c, "IS", "is"))
                    t(i) = New Tok("("c, "(")
                ElseIf sigue AndAlso Funciones.Contains(x.N) Then
                    x.T = "jet_" & x.N
                    ' Jet compares a text function's result with a number as numbers: a NUMERIC number makes SQLite do so
                    Dim j = Cierre(t, i + 1)
                    If {"left", "right", "mid", "trim", "cstr", "str", "format"}.Contains(x.N) AndAlso j + 2 < t.Count AndAlso {"=", "<>", "<", ">", "<=", ">="}.Contains(t(j + 1).T) AndAlso t(j + 2).K = "n"c Then t(j + 2).T = "CAST(" & t(j + 2).T & " AS NUMERIC)"
                ElseIf x.N = "like" AndAlso i + 1 < t.Count AndAlso t(i + 1).K = "s"c Then
                    ' Only a text literal written right after LIKE is rewritten. A pattern given
                    ' as a parameter or an expression keeps Jet's * and ? unchanged. Jet's # digit
                    ' wildcard and [a-c] lists are not translated either, and a literal % or _ in
                    ' the pattern acts as a wildcard in SQLite. SQLite's LIKE also ignores case
                    ' only for ASCII letters.
                    t(i + 1).T = t(i + 1).T.Replace("*", "%").Replace("?", "_")
                End If
            Next
            Dim k0 = t(0).N
            ' After ALTER COLUMN the column keeps its old declared type here. TipoNet, Leer and
            ' the triggers of Conversiones therefore keep converting its values by that type,
            ' where Jet would have changed the column's type.
            If k0 = "alter" AndAlso t.Count > 3 AndAlso t(3).N = "alter" Then s.Nada = True : Return s ' ALTER COLUMN: SQLite columns take any type
            If k0 = "delete" AndAlso t.Count > 1 AndAlso t(1).T = "*" Then t.RemoveAt(1)
            If ignorar AndAlso (k0 = "insert" OrElse k0 = "update") Then t(0).T &= " OR IGNORE" : s.Prefijo = t(0).T
            ' TOP n of the outer SELECT becomes LIMIT n
            Dim sel = t.FindIndex(Function(x) x.N = "select")
            If sel >= 0 Then
                Dim p = sel + 1
                If p < t.Count AndAlso t(p).N = "distinct" Then p += 1
                ' LIMIT stops at exactly n rows, while Jet's TOP n also returns any rows tied with
                ' the last one in the ORDER BY. A TOP n PERCENT is not read as a share of the rows
                ' here: n is taken as a row count.
                If p + 1 < t.Count AndAlso t(p).N = "top" Then
                    Dim n = t(p + 1).T
                    t.RemoveRange(p, 2)
                    t.Add(New Tok("i"c, "LIMIT " & n, "limit"))
                End If
            End If
            ' INSERT INTO t IN 'file' ...
            If k0 = "insert" AndAlso t.Count > 4 AndAlso t(3).N = "in" AndAlso t(4).K = "s"c Then
                s.Externo = t(4).T.Substring(1, t(4).T.Length - 2).Replace("''", "'")
                t(2).T = "ext." & t(2).T
                t.RemoveRange(3, 2)
            End If
            If (k0 = "insert" AndAlso s.Externo Is Nothing AndAlso t.Count > 2 AndAlso t(2).K = "i"c) OrElse (k0 = "update" AndAlso t.Count > 1 AndAlso t(1).K = "i"c) Then s.Destino = t(If(k0 = "insert", 2, 1)).N
            ExpandirAlias(t)
            NombrarExpresiones(t)
            If k0 = "insert" AndAlso t.Count > 3 AndAlso t(3).N = "select" Then
                s.InsertarEn = t(2).T
                s.Sql = Emitir(t.GetRange(3, t.Count - 3))
                Return s
            End If
            If k0 = "select" Then
                ' SELECT ... INTO t FROM ...
                Dim prof = 0
                For i = 0 To t.Count - 1
                    If t(i).K = "("c Then prof += 1
                    If t(i).K = ")"c Then prof -= 1
                    If prof = 0 AndAlso t(i).N = "into" Then
                        s.Into = t(i + 1).T
                        s.Items = Items(t, 0, i)
                        t.RemoveRange(i, 2)
                        ' the tables of the FROM list, where a column an item names is looked up
                        Dim p = 0
                        For j = i To t.Count - 1
                            If t(j).K = "("c Then p += 1
                            If t(j).K = ")"c Then p -= 1
                            If p = 0 AndAlso {"where", "group", "order", "having", "union", "limit"}.Contains(t(j).N) Then Exit For
                            If p = 0 AndAlso t(j).K = "i"c AndAlso j > 0 AndAlso ({"from", "join"}.Contains(t(j - 1).N) OrElse t(j - 1).K = ","c) Then s.Desde.Add(t(j).N)
                        Next
                        Exit For
                    End If
                    If prof = 0 AndAlso t(i).N = "from" Then Exit For
                Next
                If s.Into Is Nothing AndAlso conRowId Then s.Tabla = Actualizable(t)
            End If
            s.Sql = Emitir(t)
            Return s
        End Function

        ''' Single table of a plain SELECT, which AddNew/Edit/Delete write back to; the rowid goes first.
        Private Function Actualizable(ByVal t As List(Of Tok)) As String
            Dim prof = 0, desde = -1
            For i = 0 To t.Count - 1
                If t(i).K = "("c Then prof += 1
                If t(i).K = ")"c Then prof -= 1
                If prof > 0 Then Continue For
                ' A JOIN gives no write-back table here, so such a recordset is read without
                ' rowids, while Jet can update many join queries.
                If t(i).N = "distinct" OrElse t(i).N = "group" OrElse t(i).N = "union" OrElse t(i).N = "join" Then Return Nothing
                If desde < 0 AndAlso {"sum", "count", "avg", "min", "max"}.Contains(t(i).N) AndAlso i + 1 < t.Count AndAlso t(i + 1).K = "("c Then Return Nothing
                If t(i).N = "from" AndAlso desde < 0 Then desde = i
            Next
            If desde < 0 OrElse desde + 1 >= t.Count OrElse t(desde + 1).K <> "i"c OrElse t(desde + 1).N.Contains(".") Then Return Nothing
            Dim fin = desde + 2
            Dim nombre = t(desde + 1).T
            If fin < t.Count AndAlso t(fin).K = "i"c AndAlso Not Claves.Contains(t(fin).N) Then nombre = t(fin).T : fin += 1
            If fin < t.Count AndAlso t(fin).N = "as" Then nombre = t(fin + 1).T : fin += 2
            If fin < t.Count AndAlso Not {"where", "order", "limit"}.Contains(t(fin).N) Then Return Nothing
            Dim crudo = t(desde + 1).T
            t.InsertRange(1, {New Tok("i"c, nombre & ".rowid", "rowid"), New Tok("i"c, "AS", "as"), New Tok("i"c, "__rid__", "__rid__"), New Tok(","c, ",")})
            If crudo.StartsWith("""") Then crudo = crudo.Substring(1, crudo.Length - 2).Replace("""""", """")
            Return crudo
        End Function

        ''' Items of a select list between SELECT (at index a) and index b.
        Private Function Items(ByVal t As List(Of Tok), ByVal a As Integer, ByVal b As Integer) As List(Of List(Of Tok))
            Dim l As New List(Of List(Of Tok)) From {New List(Of Tok)}
            Dim prof = 0
            For i = a + 1 To b - 1
                If t(i).K = "("c Then prof += 1
                If t(i).K = ")"c Then prof -= 1
                If prof = 0 AndAlso t(i).K = ","c Then l.Add(New List(Of Tok)) Else l.Last.Add(t(i))
            Next
            Return l
        End Function

        ''' Jet names a select item that is not a column and has no alias Expr1000, Expr1001...: grids bind to those names.
        Private Sub NombrarExpresiones(ByVal t As List(Of Tok))
            For s = 0 To Integer.MaxValue - 1
                If s >= t.Count Then Exit For
                If t(s).N <> "select" Then Continue For
                Dim n = 1000, ini = s + 1, prof = 0
                If ini < t.Count AndAlso t(ini).N = "distinct" Then ini += 1
                For j = ini To Integer.MaxValue - 1
                    Dim fin = j >= t.Count OrElse (prof = 0 AndAlso (t(j).K = ")"c OrElse {"from", "into", "where", "union", "order", "group", "limit"}.Contains(t(j).N)))
                    If fin OrElse (prof = 0 AndAlso t(j).K = ","c) Then
                        Dim k = j - ini
                        Dim columna = k = 1 AndAlso ((t(ini).K = "i"c AndAlso Not {"null", "true", "false"}.Contains(t(ini).N)) OrElse t(ini).T = "*")
                        If k > 0 AndAlso Not columna AndAlso Not (k > 2 AndAlso t(j - 2).N = "as") Then
                            t.InsertRange(j, {New Tok("i"c, "AS", "as"), New Tok("i"c, "Expr" & n, "expr" & n)})
                            n += 1
                            j += 2
                        End If
                        If fin Then Exit For
                        ini = j + 1
                    End If
                    If t(j).K = "("c Then prof += 1
                    If t(j).K = ")"c Then prof -= 1
                Next
            Next
        End Sub

        ''' Jet lets a select item use the alias of an earlier one; SQLite does not, so put the expression in.
        Private Sub ExpandirAlias(ByVal t As List(Of Tok))
            Dim s = -1
            While True
                s = t.FindIndex(s + 1, Function(x) x.N = "select")
                If s < 0 Then Return
                Dim prof = 0, fin = t.Count
                For i = s + 1 To t.Count - 1
                    If t(i).K = "("c Then prof += 1
                    If t(i).K = ")"c Then prof -= 1
                    If prof < 0 OrElse (prof = 0 AndAlso (t(i).N = "from" OrElse t(i).N = "into")) Then fin = i : Exit For
                Next
                Dim alias_ As New Dictionary(Of String, List(Of Tok))
                Dim ini = s + 1, j = s + 1
                prof = 0
                While j <= fin
                    If j < fin Then
                        If t(j).K = "("c Then prof += 1
                        If t(j).K = ")"c Then prof -= 1
                        If alias_.Count > 0 AndAlso t(j).K = "i"c AndAlso alias_.ContainsKey(t(j).N) AndAlso Not (j + 1 < fin AndAlso t(j + 1).K = "("c) AndAlso Not (j > 0 AndAlso t(j - 1).N = "as") Then
                            Dim e = alias_(t(j).N)
                            t.RemoveAt(j)
                            t.Insert(j, New Tok(")"c, ")"))
                            t.InsertRange(j, e.Select(Function(x) New Tok(x.K, x.T, x.N)))
                            t.Insert(j, New Tok("("c, "("))
                            fin += e.Count + 1
                            j += e.Count + 2
                            Continue While
                        End If
                    End If
                    If j = fin OrElse (prof = 0 AndAlso t(j).K = ","c) Then
                        If j - ini >= 3 AndAlso t(j - 2).N = "as" AndAlso t(j - 1).K = "i"c Then
                            Dim e = t.GetRange(ini, j - 2 - ini)
                            If Not (e.Count = 1 AndAlso e(0).N = t(j - 1).N) Then alias_(t(j - 1).N) = e
                        End If
                        ini = j + 1
                    End If
                    j += 1
                End While
            End While
        End Sub

        ''' SQLite text, with + and - as Jet's (text joining, dates) and / always giving a fraction.
        Private Function Emitir(ByVal t As List(Of Tok)) As String
            Dim i = 0
            Return Nivel(t, i)
        End Function

        Private Function Nivel(ByVal t As List(Of Tok), ByRef i As Integer) As String
            Dim u As New List(Of KeyValuePair(Of String, Char)) ' b breaks, + adds, * multiplies, v value, f function name
            While i < t.Count AndAlso t(i).K <> ")"c
                Dim x = t(i)
                If x.K = "("c Then
                    i += 1
                    Dim g = "(" & Nivel(t, i) & ")"
                    i += 1
                    If u.Count > 0 AndAlso u.Last.Value = "f"c Then
                        u(u.Count - 1) = New KeyValuePair(Of String, Char)(u.Last.Key & g, "v"c)
                    Else
                        u.Add(New KeyValuePair(Of String, Char)(g, "v"c))
                    End If
                    Continue While
                End If
                Dim k As Char
                Select Case x.K
                    Case "i"c
                        If x.N = "null" OrElse x.N = "true" OrElse x.N = "false" Then
                            k = "v"c
                        ElseIf x.T.StartsWith("jet_") AndAlso i + 1 < t.Count AndAlso t(i + 1).K = "("c Then
                            k = "f"c
                        ElseIf Claves.Contains(x.N) OrElse x.N = "limit" Then
                            k = "b"c
                        ElseIf i + 1 < t.Count AndAlso t(i + 1).K = "("c Then
                            k = "f"c
                        Else
                            k = "v"c
                        End If
                    Case ","c : k = "b"c
                    Case "o"c
                        ' Only + and - are remapped, and / is widened to give a fraction. Jet's &
                        ' concatenation, \ integer division and Mod reach SQLite unchanged, and
                        ' there & is a bitwise AND rather than text joining.
                        k = If(x.T = "+" OrElse x.T = "-", "+"c, If(x.T = "*" OrElse x.T = "/", "*"c, "b"c))
                    Case Else : k = "v"c
                End Select
                u.Add(New KeyValuePair(Of String, Char)(If(x.T = "/", "*1.0/", x.T), k))
                i += 1
            End While
            Dim sb As New StringBuilder, seg As New List(Of KeyValuePair(Of String, Char))
            For Each p In u.Concat({New KeyValuePair(Of String, Char)("", "b"c)})
                If p.Value <> "b"c Then seg.Add(p) : Continue For
                sb.Append(Suma(seg)).Append(" "c).Append(p.Key).Append(" "c)
                seg.Clear()
            Next
            Return sb.ToString().Trim()
        End Function

        Private Function Suma(ByVal seg As List(Of KeyValuePair(Of String, Char))) As String
            Dim ops As New List(Of String), terms As New List(Of String)
            Dim cur As New List(Of String)
            For j = 0 To seg.Count - 1
                If seg(j).Value = "+"c AndAlso j > 0 AndAlso seg(j - 1).Value = "v"c Then
                    terms.Add(String.Join(" ", cur))
                    ops.Add(seg(j).Key)
                    cur.Clear()
                Else
                    cur.Add(seg(j).Key)
                End If
            Next
            terms.Add(String.Join(" ", cur))
            ' a run of + is one jet_add of all its terms: a deep nesting overflows SQLite's parser
            Dim acc = terms(0), k = 0
            While k < ops.Count
                Dim n = k
                While n < ops.Count AndAlso ops(n) = ops(k) AndAlso (ops(k) = "+" OrElse n = k)
                    n += 1
                End While
                acc = If(ops(k) = "+", "jet_add(", "jet_sub(") & acc & ", " & String.Join(", ", terms.GetRange(k + 1, n - k)) & ")"
                k = n
            End While
            Return acc
        End Function

        ''' Type of a SELECT INTO column made by an expression, as Jet gives it.
        Private Function Adivinar(ByVal e As List(Of Tok)) As String
            If e.Count >= 2 AndAlso e(e.Count - 2).N = "as" Then e = e.GetRange(0, e.Count - 2)
            If e.Count = 0 Then Return ""
            Dim x = e(0)
            If x.K = "o"c AndAlso e.Count > 1 Then x = e(1)
            If x.K = "s"c Then Return "VARCHAR(255) COLLATE NOCASE"
            If x.K = "d"c Then Return "DATETIME"
            If x.K = "n"c Then Return If(x.T.Contains("."), "DOUBLE", "INTEGER")
            If e.Any(Function(y) y.T = "+") AndAlso e.Any(Function(y) y.K = "s"c) Then Return "VARCHAR(255) COLLATE NOCASE" ' + with a text is text
            If x.K = "i"c AndAlso e.Count = 1 AndAlso Not {"null", "true", "false"}.Contains(x.N) Then Return "?" & x.N
            Select Case x.T.ToLowerInvariant()
                Case "jet_cdbl", "jet_val", "jet_round", "sum", "avg", "jet_abs" : Return "DOUBLE"
                Case "count", "jet_year", "jet_month", "jet_day", "jet_len", "jet_instr", "jet_sgn", "jet_datediff" : Return "INTEGER"
                Case "jet_left", "jet_right", "jet_mid", "jet_trim", "jet_cstr", "jet_str", "jet_format" : Return "VARCHAR(255) COLLATE NOCASE"
                Case "jet_date", "jet_now", "jet_datevalue", "jet_cdate" : Return "DATETIME"
                Case "max", "min" ' the type of their column or expression
                    Dim a = Items(e, 1, Cierre(e, 1))
                    If a.Count = 1 Then Return Adivinar(a(0))
                Case "iif"
                    ' the type of the two values (after the condition): a number and a Double give a Double
                    Dim a = Items(e, 1, Cierre(e, 1))
                    If a.Count < 3 Then Return ""
                    Dim t1 = Adivinar(a(1)), t2 = Adivinar(a(2))
                    If t1 = t2 Then Return t1
                    If (t1 = "INTEGER" AndAlso t2 = "") OrElse (t2 = "INTEGER" AndAlso t1 = "") Then Return "" ' the values decide
                    If t1 = "" OrElse t2 = "" Then Return t1 & t2
                    If {t1, t2}.All(Function(y) y = "INTEGER" OrElse y = "DOUBLE") Then Return "DOUBLE"
                    Return t1
            End Select
            Return ""
        End Function

        ' ---------- Jet's functions ----------
        Private Function Num(ByVal v As Object) As Double
            If EsFecha(v) Then Return ADate(v).ToOADate()
            If TypeOf v Is String Then
                Dim d As Double
                If Double.TryParse(CStr(v), NumberStyles.Any, EsAR, d) Then Return d
                Return Double.Parse(CStr(v), NumberStyles.Any, CultureInfo.InvariantCulture)
            End If
            Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
        End Function

        Private Function Numero(ByVal d As Double) As Object
            If d = Math.Floor(d) AndAlso Math.Abs(d) < 9.0E+15 Then Return CLng(d)
            Return d
        End Function

        ''' A date format of Jet (VB) as .NET reads it: m is the month unless it follows h or comes before s, n the minutes, h the 24-hour clock.
        Private Function FormatoFecha(ByVal f As String) As String
            If Regex.IsMatch(f, "^\s*(general date|long date|medium date|short date|long time|medium time|short time|general number|currency|fixed|standard|percent|scientific|yes/no|true/false|on/off)?\s*$", RegexOptions.IgnoreCase) Then Return f
            Dim sb As New StringBuilder, hora = False, i = 0
            Dim ampm = Regex.IsMatch(f, "am/pm|a/p", RegexOptions.IgnoreCase)
            While i < f.Length
                Dim c = f(i)
                If c = """"c OrElse c = "'"c Then
                    Dim j = f.IndexOf(c, i + 1)
                    If j < 0 Then j = f.Length - 1
                    sb.Append(f, i, j - i + 1) : i = j + 1 : Continue While
                End If
                If c = "\"c AndAlso i + 1 < f.Length Then sb.Append(f, i, 2) : i += 2 : Continue While
                Dim m = Regex.Match(f.Substring(i), "^(am/pm|a/p)", RegexOptions.IgnoreCase)
                If m.Success Then sb.Append(If(m.Length = 5, "tt", "t")) : i += m.Length : Continue While
                Dim l = Char.ToLowerInvariant(c)
                If "ydmhns".IndexOf(l) < 0 Then sb.Append(c) : i += 1 : Continue While
                Dim n = 1
                While i + n < f.Length AndAlso Char.ToLowerInvariant(f(i + n)) = l
                    n += 1
                End While
                Select Case l
                    Case "m"c
                        Dim minutos = hora OrElse Regex.IsMatch(f.Substring(i + n), "^[^a-zA-Z]*[sS]")
                        sb.Append(New String(If(minutos, "m"c, "M"c), If(minutos, Math.Min(n, 2), n)))
                    Case "h"c : sb.Append(New String(If(ampm, "h"c, "H"c), Math.Min(n, 2)))
                    Case "n"c : sb.Append(New String("m"c, Math.Min(n, 2)))
                    Case Else : sb.Append(New String(l, n))
                End Select
                hora = l = "h"c
                i += n
            End While
            Return sb.ToString()
        End Function

        Friend Function Llamar(ByVal nombre As String, ByVal a As Object()) As Object
            For i = 0 To a.Length - 1
                If a(i) Is Nothing Then a(i) = DBNull.Value
            Next
            Select Case nombre
                Case "date" : Return Fecha(Date.Today)
                Case "now" : Return Fecha(Date.Now)
                Case "datediff"
                    If a(1) Is DBNull.Value OrElse a(2) Is DBNull.Value Then Return DBNull.Value
                    Return DateAndTime.DateDiff(CStr(a(0)), ADate(a(1)), ADate(a(2)))
                Case "instr"
                    Dim ini = 1
                    If a.Length >= 3 Then ini = CInt(Num(a(0))) : a = {a(1), a(2)}
                    If a(0) Is DBNull.Value OrElse a(1) Is DBNull.Value Then Return DBNull.Value
                    Return CLng(Strings.InStr(ini, ATexto(a(0)), ATexto(a(1)), CompareMethod.Text))
                Case "add", "sub"
                    If a.Length > 2 Then Return Llamar(nombre, {Llamar(nombre, a.Take(a.Length - 1).ToArray()), a.Last})
                    If a(0) Is DBNull.Value OrElse a(1) Is DBNull.Value Then Return DBNull.Value
                    Dim f0 = EsFecha(a(0)), f1 = EsFecha(a(1))
                    If nombre = "add" AndAlso TypeOf a(0) Is String AndAlso TypeOf a(1) Is String AndAlso Not (f0 Xor f1) Then Return CStr(a(0)) & CStr(a(1))
                    Dim x, y As Double
                    Try
                        x = Num(a(0)) : y = Num(a(1))
                    Catch ex As FormatException
                        If nombre = "add" Then Return ATexto(a(0)) & ATexto(a(1))
                        Throw
                    End Try
                    Dim r = If(nombre = "add", x + y, x - y)
                    If (f0 Xor f1) AndAlso Not (nombre = "sub" AndAlso f1) Then Return Fecha(Date.FromOADate(r))
                    If TypeOf a(0) Is Long AndAlso TypeOf a(1) Is Long Then Return CLng(r)
                    Return r
            End Select
            Dim v = a(0)
            If v Is DBNull.Value Then Return DBNull.Value
            Select Case nombre
                Case "left" : Return Strings.Left(ATexto(v), CInt(Num(a(1))))
                Case "right" : Return Strings.Right(ATexto(v), CInt(Num(a(1))))
                Case "mid" : Return If(a.Length > 2, Strings.Mid(ATexto(v), CInt(Num(a(1))), CInt(Num(a(2)))), Strings.Mid(ATexto(v), CInt(Num(a(1)))))
                Case "len" : Return CLng(ATexto(v).Length)
                Case "trim" : Return ATexto(v).Trim(" "c)
                Case "val" : Return Conversion.Val(ATexto(v))
                Case "cstr" : Return ATexto(v)
                Case "cdbl" : Return Num(v)
                Case "str" : Return Conversion.Str(Num(v))
                Case "format"
                    Dim fmt = If(a.Length > 1 AndAlso a(1) IsNot DBNull.Value, CStr(a(1)), "")
                    Dim o As Object = If(EsFecha(v), CObj(ADate(v)), If(TypeOf v Is String, v, Num(v)))
                    If TypeOf o Is Date Then fmt = FormatoFecha(fmt)
                    Dim previa = Threading.Thread.CurrentThread.CurrentCulture
                    Threading.Thread.CurrentThread.CurrentCulture = EsAR
                    Try
                        Return Strings.Format(o, fmt)
                    Finally
                        Threading.Thread.CurrentThread.CurrentCulture = previa
                    End Try
                Case "year" : Return CLng(ADate(v).Year)
                Case "month" : Return CLng(ADate(v).Month)
                Case "day" : Return CLng(ADate(v).Day)
                Case "asignar"
                    If Not TypeOf v Is String Then Return v
                    Dim d As Double
                    If CStr(a(1)) = "N" Then Return If(Double.TryParse(CStr(v), NumberStyles.Any, EsAR, d), Numero(d), CObj(DBNull.Value))
                    If EsFecha(v) Then Return v
                    Dim f As Date
                    Return If(Date.TryParse(CStr(v).Trim(), EsAR, DateTimeStyles.None, f), CObj(Fecha(f)), DBNull.Value)
                Case "datevalue" : Return Fecha(ADate(v).Date)
                Case "cdate" : Return Fecha(ADate(v))
                Case "round" : Return Numero(Math.Round(Num(v), If(a.Length > 1, CInt(Num(a(1))), 0), MidpointRounding.ToEven))
                Case "abs" : Return If(TypeOf v Is Long, CObj(Math.Abs(CLng(v))), Math.Abs(Num(v)))
                Case "sgn" : Return CLng(Math.Sign(Num(v)))
            End Select
            Throw New NotSupportedException(nombre)
        End Function
    End Module

    Friend MustInherit Class FuncionJet
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return Jet.Llamar(Me.GetType().Name.Substring(4), args)
        End Function
    End Class

    <SqliteFunction(Name:="jet_left", Arguments:=2, FuncType:=FunctionType.Scalar)> Friend Class jet_left : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_right", Arguments:=2, FuncType:=FunctionType.Scalar)> Friend Class jet_right : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_mid", Arguments:=-1, FuncType:=FunctionType.Scalar)> Friend Class jet_mid : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_len", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class jet_len : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_trim", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class jet_trim : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_instr", Arguments:=-1, FuncType:=FunctionType.Scalar)> Friend Class jet_instr : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_val", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class jet_val : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_cstr", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class jet_cstr : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_cdbl", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class jet_cdbl : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_str", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class jet_str : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_format", Arguments:=-1, FuncType:=FunctionType.Scalar)> Friend Class jet_format : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_year", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class jet_year : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_month", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class jet_month : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_day", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class jet_day : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_asignar", Arguments:=2, FuncType:=FunctionType.Scalar)> Friend Class jet_asignar : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_date", Arguments:=0, FuncType:=FunctionType.Scalar)> Friend Class jet_date : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_now", Arguments:=0, FuncType:=FunctionType.Scalar)> Friend Class jet_now : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_datevalue", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class jet_datevalue : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_cdate", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class jet_cdate : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_datediff", Arguments:=-1, FuncType:=FunctionType.Scalar)> Friend Class jet_datediff : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_round", Arguments:=-1, FuncType:=FunctionType.Scalar)> Friend Class jet_round : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_abs", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class jet_abs : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_sgn", Arguments:=1, FuncType:=FunctionType.Scalar)> Friend Class jet_sgn : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_add", Arguments:=-1, FuncType:=FunctionType.Scalar)> Friend Class jet_add : Inherits FuncionJet : End Class
    <SqliteFunction(Name:="jet_sub", Arguments:=2, FuncType:=FunctionType.Scalar)> Friend Class jet_sub : Inherits FuncionJet : End Class

End Namespace
