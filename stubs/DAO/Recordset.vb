' Stands in for the DAO Recordset of the Jet engine: the rows are read whole when it is opened
' (a fixed set, as Jet's dynaset keyset), and AddNew/Edit/Delete write back to the one table
' of the FROM clause by its rowid. A dynaset reads its current row again from that table by its
' rowid, as Jet does, so it shows what another connection has since written there.
Imports Mono.Data.Sqlite

Namespace DAO

    Public Class Recordset
        Private ReadOnly _conn As SqliteConnection
        Private _res As Jet.Resultado
        Private ReadOnly _origen As String, _params As Dictionary(Of String, Object)
        Private ReadOnly _fields As Fields
        Private ReadOnly _borrado As New List(Of Boolean)
        Private ReadOnly _tabla As Boolean
        Private ReadOnly _dinamico As Boolean ' not a snapshot nor forward-only
        Private ReadOnly _version As New List(Of String) ' the file's version (Jet.Version) when each row was read
        Private _pos As Integer
        Private _vistos As Integer
        Private _agregadas As Integer ' rows added by AddNew: a dynaset counts them as well
        Private _modo As Integer ' 0 none, 1 Edit, 2 AddNew
        Private _buffer As Object()

        Friend Sub New(ByVal conn As SqliteConnection, ByVal origen As String, ByVal params As Dictionary(Of String, Object), ByVal tipo As Object)
            _conn = conn
            _tabla = Jet.EsNombreDeTabla(origen)
            _tabla = _tabla AndAlso (tipo Is Nothing OrElse TypeOf tipo Is Reflection.Missing)
            ' Jet builds the whole result before the first row when it must group or sort: RecordCount is then complete.
            _tabla = _tabla OrElse Text.RegularExpressions.Regex.IsMatch(origen, "\b(group|order)\s+by\b|\b(distinct|union)\b|\b(sum|count|avg|min|max)\s*\(", Text.RegularExpressions.RegexOptions.IgnoreCase)
            _origen = origen : _params = params
            _res = Jet.Consultar(conn, origen, params, True)
            _dinamico = _res.Tabla IsNot Nothing AndAlso Not (TypeOf tipo Is Integer AndAlso (CInt(tipo) = RecordsetTypeEnum.dbOpenSnapshot OrElse CInt(tipo) = RecordsetTypeEnum.dbOpenForwardOnly))
            _fields = New Fields(Me)
            For i = 0 To _res.Nombres.Count - 1
                _fields.Lista.Add(New Field(Me, i) With {.Name = _res.Nombres(i), ._tipo = Jet.TipoDao(_res.Tipos(i), _res.Declarados(i)), ._tam = Jet.Tamano(_res.Tipos(i), _res.Declarados(i))})
            Next
            Leidas()
        End Sub

        Private Sub Leidas()
            Dim v = If(_dinamico, Jet.Version(_conn), Nothing)
            For Each r In _res.Filas
                _borrado.Add(False)
                _version.Add(v)
            Next
            _vistos = Math.Min(1, _res.Filas.Count)
        End Sub

        ' Runs the query again and stands on its first row, as DAO's Requery.
        Public Sub Requery()
            _res = Jet.Consultar(_conn, _origen, _params, True)
            _borrado.Clear() : _version.Clear()
            _pos = 0 : _agregadas = 0 : _modo = 0
            Leidas()
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return _fields
            End Get
        End Property

        Default Public Property Item(ByVal Index As Object) As Object
            Get
                Return _fields(Index)
            End Get
            Set(ByVal value As Object)
                _fields(Index).Value = value
            End Set
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return _pos >= _res.Filas.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return _pos < 0 OrElse _res.Filas.Count = 0
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                Dim n = If(_tabla, _res.Filas.Count, Math.Min(_vistos, _res.Filas.Count - _agregadas) + _agregadas)
                For i = 0 To _res.Filas.Count - 1
                    If _borrado(i) AndAlso (_tabla OrElse i < _vistos OrElse i >= _res.Filas.Count - _agregadas) Then n -= 1
                Next
                Return n
            End Get
        End Property

        Public Property AbsolutePosition As Integer
            Get
                If BOF OrElse EOF Then Return -1
                Return Enumerable.Range(0, _pos).Count(Function(i) Not _borrado(i))
            End Get
            Set(ByVal value As Integer)
                Dim n = -1
                For i = 0 To _res.Filas.Count - 1
                    If Not _borrado(i) Then n += 1
                    If n = value Then Ir(i) : Return
                Next
                Throw New Exception("Argumento no válido.")
            End Set
        End Property

        Public ReadOnly Property PercentPosition As Single
            Get
                Dim n = RecordCount
                If n = 0 OrElse AbsolutePosition < 0 Then Return 0
                Return CSng(AbsolutePosition * 100.0 / n)
            End Get
        End Property

        Private Sub Ir(ByVal i As Integer)
            _modo = 0
            _pos = i
            If i >= 0 AndAlso i < _res.Filas.Count Then _vistos = Math.Max(_vistos, i + 1)
        End Sub

        Private Sub SinRegistro()
            ' This stub throws a plain Exception with no error number, where DAO raises its error
            ' 3021 (no current record).
            Throw New Exception("No hay un registro activo.")
        End Sub

        Public Sub MoveNext()
            If EOF Then SinRegistro()
            Dim i = _pos + 1
            While i < _res.Filas.Count AndAlso _borrado(i)
                i += 1
            End While
            Ir(i)
        End Sub

        Public Sub MovePrevious()
            If BOF Then SinRegistro()
            Dim i = _pos - 1
            While i >= 0 AndAlso _borrado(i)
                i -= 1
            End While
            Ir(i)
        End Sub

        Public Sub MoveFirst()
            If _res.Filas.Count = 0 Then SinRegistro()
            Ir(-1)
            MoveNext()
        End Sub

        Public Sub MoveLast(Optional ByVal Options As Object = Nothing)
            If _res.Filas.Count = 0 Then SinRegistro()
            Ir(_res.Filas.Count)
            MovePrevious()
        End Sub

        Friend Function Leer(ByVal i As Integer) As Object
            If _modo <> 0 Then Return _buffer(i)
            If BOF OrElse EOF OrElse _borrado(_pos) Then SinRegistro()
            If _dinamico AndAlso _conn.State = Data.ConnectionState.Open Then
                Dim v = Jet.Version(_conn)
                If v <> _version(_pos) Then _res.Filas(_pos) = Jet.Fila(_conn, _res, _res.RowIds(_pos), _res.Filas(_pos)) : _version(_pos) = v
            End If
            Return _res.Filas(_pos)(i)
        End Function

        Friend Sub Escribir(ByVal i As Integer, ByVal v As Object)
            ' As with a missing current row, this stub throws a plain Exception, where DAO raises
            ' error 3020 (Update or CancelUpdate without AddNew or Edit).
            If _modo = 0 Then Throw New Exception("Update o CancelUpdate sin AddNew o Edit.")
            _buffer(i) = If(v Is Nothing, DBNull.Value, v)
            _cambios(i) = True
        End Sub

        Private _cambios As Boolean()

        Public Sub AddNew()
            If _res.Tabla Is Nothing Then Throw New Exception("No se puede actualizar. La base de datos u objeto es de sólo lectura.")
            _buffer = Enumerable.Repeat(Of Object)(DBNull.Value, _res.Nombres.Count).ToArray()
            _cambios = New Boolean(_res.Nombres.Count - 1) {}
            _modo = 2
            ' Jet gives an AutoNumber field (here SQLite's AUTOINCREMENT key) its value at AddNew.
            Using cmd = _conn.CreateCommand()
                cmd.CommandText = "SELECT p.name FROM pragma_table_info(@t) p, sqlite_master m WHERE p.pk = 1 AND m.type = 'table' AND m.name = @t COLLATE NOCASE AND m.sql LIKE '%AUTOINCREMENT%'"
                cmd.Parameters.AddWithValue("@t", _res.Tabla)
                Dim Auto = Convert.ToString(cmd.ExecuteScalar()), i = _res.Nombres.FindIndex(Function(n) n.Equals(Auto, StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Return
                cmd.CommandText = "SELECT max(coalesce((SELECT seq FROM sqlite_sequence WHERE name = @t COLLATE NOCASE), 0), coalesce(max(rowid), 0)) + 1 FROM " & Jet.Cita(_res.Tabla)
                _buffer(i) = Jet.ComoTipo(cmd.ExecuteScalar(), _res.Tipos(i)) : _cambios(i) = True
            End Using
        End Sub

        Public Sub Edit()
            If _res.Tabla Is Nothing Then Throw New Exception("No se puede actualizar. La base de datos u objeto es de sólo lectura.")
            If BOF OrElse EOF OrElse _borrado(_pos) Then SinRegistro()
            _buffer = CType(_res.Filas(_pos).Clone(), Object())
            _cambios = New Boolean(_res.Nombres.Count - 1) {}
            _modo = 1
        End Sub

        Public Sub Update(Optional ByVal UpdateType As Object = Nothing, Optional ByVal Force As Object = Nothing)
            If _modo = 0 Then Throw New Exception("Update o CancelUpdate sin AddNew o Edit.")
            Dim cols As New List(Of String), vals As New List(Of Object)
            For i = 0 To _buffer.Length - 1
                If _cambios(i) Then cols.Add(_res.Nombres(i)) : vals.Add(_buffer(i))
            Next
            If _modo = 1 Then
                Jet.Actualizar(_conn, _res.Tabla, cols, vals, _res.RowIds(_pos))
                For i = 0 To _buffer.Length - 1
                    If _cambios(i) Then _res.Filas(_pos)(i) = Jet.ComoTipo(_buffer(i), _res.Tipos(i))
                Next
            Else
                ' The new row goes at the end of the set, as in DAO; the current row stays as it was.
                Dim id = Jet.Insertar(_conn, _res.Tabla, cols, vals)
                Dim alFinal = EOF
                _res.Filas.Add(Jet.Fila(_conn, _res, id, _buffer))
                _res.RowIds.Add(id)
                _borrado.Add(False)
                _version.Add(Nothing)
                _agregadas += 1
                If alFinal Then _pos = _res.Filas.Count
            End If
            _modo = 0
        End Sub

        Public Sub Delete()
            If _res.Tabla Is Nothing Then Throw New Exception("No se puede actualizar. La base de datos u objeto es de sólo lectura.")
            If BOF OrElse EOF OrElse _borrado(_pos) Then SinRegistro()
            Jet.Bruto(_conn, "DELETE FROM " & Jet.Cita(_res.Tabla) & " WHERE rowid=" & _res.RowIds(_pos), Nothing)
            _borrado(_pos) = True
            _modo = 0
        End Sub

        Public Sub Close()
            ' In this stub Close only ends a pending AddNew or Edit, and the rows and position
            ' stay usable afterwards. A closed DAO Recordset raises an error on any later use.
            _modo = 0
        End Sub
    End Class

End Namespace
