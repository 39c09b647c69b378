' Stands in for the DAO 3.6 library (COM) and the Jet engine behind it: the members the program
' and AFIPWSClient call, over a SQLite file opened under the .mdb name the code gives (see Jet.vb).
Imports System.Data
Imports Mono.Data.Sqlite

Namespace DAO

    ' A class of constants, not an Enum: files import it, and an Enum would bring Enum.Format with it.
    Public NotInheritable Class RecordsetTypeEnum
        Public Const dbOpenDynaset As Integer = 2
        Public Const dbOpenSnapshot As Integer = 4
        Public Const dbOpenForwardOnly As Integer = 8
    End Class

    ' A class of constants, not an Enum: files import it, and an Enum would bring Enum.Format with it.
    Public NotInheritable Class RecordsetOptionEnum
        Public Const dbConsistent As Integer = 32
        Public Const dbFailOnError As Integer = 128
        Public Const dbSeeChanges As Integer = 512
    End Class

    ' A class of constants, not an Enum: files import it, and an Enum would bring Enum.Format with it.
    Public NotInheritable Class DataTypeEnum
        Public Const dbInteger As Integer = 3
        Public Const dbLong As Integer = 4
        Public Const dbDouble As Integer = 7
        Public Const dbDate As Integer = 8
        Public Const dbText As Integer = 10
        Public Const dbMemo As Integer = 12
    End Class

    Public Enum UpdateTypeEnum
        dbUpdateRegular = 1
    End Enum

    Public Enum UpdateCriteriaEnum
        dbCriteriaKey = 1
    End Enum

    Public Module Constantes
        Public Const dbFailOnError As Integer = 128
        Public Const dbSeeChanges As Integer = 512
    End Module

    Public Class DBEngine
        ''' <summary>
        ''' Only the path is taken: DAO's OpenDatabase also accepts Options, ReadOnly and Connect
        ''' arguments, which callers of this stub cannot pass.
        ''' </summary>
        Public Function OpenDatabase(ByVal Name As String) As Database
            Return New Database(Name)
        End Function

        Public Sub CompactDatabase(ByVal SrcName As String, ByVal DstName As String)
            Dim destino = DstName.Replace("\"c, "/"c)
            If destino.Contains("/") Then destino = Jet.RutaReal(IO.Path.GetDirectoryName(destino)) & "/" & IO.Path.GetFileName(destino)
            If IO.File.Exists(destino) Then Throw New Exception("El archivo " & DstName & " ya existe.")
            Using db As New Database(SrcName)
                Jet.Bruto(db.Conn, "VACUUM INTO '" & destino.Replace("'", "''") & "'", Nothing)
            End Using
        End Sub
    End Class

    Public Class DBEngineClass
        Inherits DBEngine
    End Class

    Public Class Database
        Implements IDisposable
        Friend Conn As SqliteConnection
        Private ReadOnly _tableDefs As New TableDefs(Me)
        ' A transaction belongs to the workspace: a Database opened on the same file while it is pending shares its connection.
        Friend Shared Pendientes As New Dictionary(Of String, SqliteConnection)
        Private Prestada As Boolean, Real As String

        Friend Sub New(ByVal ruta As String)
            Real = Jet.RutaReal(ruta) : Prestada = Pendientes.TryGetValue(Real, Conn) : If Not Prestada Then Conn = Jet.Abrir(ruta)
        End Sub

        Public ReadOnly Property TableDefs As TableDefs
            Get
                Return _tableDefs
            End Get
        End Property

        Public Sub Execute(ByVal Query As String, Optional ByVal Options As Object = Nothing)
            Jet.Ejecutar(Conn, Query, Nothing, Not (TypeOf Options Is Integer OrElse TypeOf Options Is [Enum]) OrElse (CInt(Options) And RecordsetOptionEnum.dbFailOnError) = 0)
        End Sub

        Public Function OpenRecordset(ByVal Name As String, Optional ByVal Type As Object = Nothing, Optional ByVal Options As Object = Nothing, Optional ByVal LockEdit As Object = Nothing) As Recordset
            ' Options and LockEdit are ignored here, so flags such as dbSeeChanges, dbDenyWrite or
            ' dbAppendOnly change nothing, unlike DAO, which applies them to the recordset it
            ' opens.
            Return New Recordset(Conn, Name, Nothing, Type)
        End Function

        Public Function CreateQueryDef(ByVal Name As String, ByVal SQLText As String) As QueryDef
            ' Name is ignored and nothing is stored in the file: in DAO a QueryDef created with a
            ' non-empty name is saved in the database's QueryDefs collection, while here every
            ' QueryDef is temporary.
            Return New QueryDef(Conn, SQLText)
        End Function

        Public Function CreateTableDef(ByVal Name As String) As TableDef
            Return New TableDef With {.Name = Name}
        End Function

        Public Sub BeginTrans()
            ' SQLite refuses a BEGIN while a transaction is already open, so a nested BeginTrans
            ' fails here, whereas Jet lets transactions nest up to five levels deep.
            Jet.Bruto(Conn, "BEGIN", Nothing)
            Pendientes(Real) = Conn
        End Sub

        Public Sub CommitTrans(Optional ByVal Options As Object = Nothing)
            ' The Options argument, which DAO uses for dbForceOSFlush, is ignored.
            Jet.Bruto(Conn, "COMMIT", Nothing)
            Pendientes.Remove(Real)
        End Sub

        Public Sub Rollback()
            Jet.Bruto(Conn, "ROLLBACK", Nothing)
            Pendientes.Remove(Real)
        End Sub

        Public Sub Close()
            If Conn IsNot Nothing AndAlso Not Prestada Then Conn.Dispose()
            Conn = Nothing
        End Sub

        Private Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class TableDefs
        Private ReadOnly _db As Database

        Friend Sub New(ByVal db As Database)
            _db = db
        End Sub

        Public Sub Append(ByVal [Object] As Object)
            Dim td As TableDef = [Object]
            Dim cols As New List(Of String)
            For Each f As Field In td.Fields.Lista
                cols.Add(Jet.Cita(f.Name) & " " & Jet.TipoSql(f.Type, f.Size))
            Next
            ' Append runs CREATE TABLE at once and keeps no TableDef in the collection, unlike
            ' DAO, whose TableDefs collection then lists the new table; of each field only its
            ' name, type and size reach the table, so AllowZeroLength is not carried over.
            Jet.Bruto(_db.Conn, "CREATE TABLE " & Jet.Cita(td.Name) & " (" & String.Join(", ", cols) & ")", Nothing)
        End Sub
    End Class

    Public Class TableDef
        Public Property Name As String
        Public ReadOnly Property Fields As New Fields(Nothing)

        Public Function CreateField(ByVal Name As String, ByVal Type As Object, Optional ByVal Size As Object = Nothing) As Field
            Return New Field(Nothing, -1) With {.Name = Name, ._tipo = CInt(Type), ._tam = If(Size Is Nothing, 0, CInt(Size))}
        End Function
    End Class

    Public Class Fields
        Implements IEnumerable
        Private ReadOnly _rs As Recordset
        Friend ReadOnly Lista As New List(Of Field)

        Friend Sub New(ByVal rs As Recordset)
            _rs = rs
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    For Each f As Field In Lista
                        If String.Equals(f.Name, Index, StringComparison.OrdinalIgnoreCase) Then Return f
                    Next
                    ' This is a plain Exception with DAO's message but not DAO's trappable error
                    ' 3265, so code that checks Err.Number for 3265 does not see that number here.
                    Throw New Exception("Elemento no encontrado en esta colección: " & CStr(Index))
                End If
                Return Lista(CInt(Index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Lista.Count
            End Get
        End Property

        Public Sub Append(ByVal [Object] As Object)
            Lista.Add([Object])
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Lista.GetEnumerator()
        End Function
    End Class

    ''' A column of a recordset (its value in the current row) or a column definition of a TableDef.
    Public Class Field
        Implements IConvertible
        Private ReadOnly _rs As Recordset
        Private ReadOnly _i As Integer
        Friend _tipo As Integer
        Friend _tam As Integer

        Friend Sub New(ByVal rs As Recordset, ByVal i As Integer)
            _rs = rs
            _i = i
        End Sub

        Public Property Name As String
        Public Property AllowZeroLength As Boolean

        Public Property Value As Object
            Get
                Return _rs.Leer(_i)
            End Get
            Set(ByVal v As Object)
                _rs.Escribir(_i, If(TypeOf v Is Field, CType(v, Field).Value, v))
            End Set
        End Property

        Public ReadOnly Property Type As Short
            Get
                Return _tipo
            End Get
        End Property

        Public ReadOnly Property Size As Integer
            Get
                Return _tam
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Value.ToString()
        End Function

        ' Late-bound expressions on rs!x work on the field's value, as with the COM Field's default member.
        Private Shared Function V(ByVal o As Object) As Object
            Return If(TypeOf o Is Field, CType(o, Field).Value, o)
        End Function
        Public Shared Operator =(ByVal a As Field, ByVal b As Object) As Object
            Return CompilerServices.Operators.CompareObjectEqual(V(a), V(b), False)
        End Operator
        Public Shared Operator =(ByVal a As Object, ByVal b As Field) As Object
            Return CompilerServices.Operators.CompareObjectEqual(V(a), V(b), False)
        End Operator
        Public Shared Operator =(ByVal a As Field, ByVal b As Field) As Object
            Return CompilerServices.Operators.CompareObjectEqual(V(a), V(b), False)
        End Operator
        Public Shared Operator <>(ByVal a As Field, ByVal b As Object) As Object
            Return CompilerServices.Operators.CompareObjectNotEqual(V(a), V(b), False)
        End Operator
        Public Shared Operator <>(ByVal a As Object, ByVal b As Field) As Object
            Return CompilerServices.Operators.CompareObjectNotEqual(V(a), V(b), False)
        End Operator
        Public Shared Operator <>(ByVal a As Field, ByVal b As Field) As Object
            Return CompilerServices.Operators.CompareObjectNotEqual(V(a), V(b), False)
        End Operator
        Public Shared Operator <(ByVal a As Field, ByVal b As Object) As Object
            Return CompilerServices.Operators.CompareObjectLess(V(a), V(b), False)
        End Operator
        Public Shared Operator <(ByVal a As Object, ByVal b As Field) As Object
            Return CompilerServices.Operators.CompareObjectLess(V(a), V(b), False)
        End Operator
        Public Shared Operator <(ByVal a As Field, ByVal b As Field) As Object
            Return CompilerServices.Operators.CompareObjectLess(V(a), V(b), False)
        End Operator
        Public Shared Operator >(ByVal a As Field, ByVal b As Object) As Object
            Return CompilerServices.Operators.CompareObjectGreater(V(a), V(b), False)
        End Operator
        Public Shared Operator >(ByVal a As Object, ByVal b As Field) As Object
            Return CompilerServices.Operators.CompareObjectGreater(V(a), V(b), False)
        End Operator
        Public Shared Operator >(ByVal a As Field, ByVal b As Field) As Object
            Return CompilerServices.Operators.CompareObjectGreater(V(a), V(b), False)
        End Operator
        Public Shared Operator <=(ByVal a As Field, ByVal b As Object) As Object
            Return CompilerServices.Operators.CompareObjectLessEqual(V(a), V(b), False)
        End Operator
        Public Shared Operator <=(ByVal a As Object, ByVal b As Field) As Object
            Return CompilerServices.Operators.CompareObjectLessEqual(V(a), V(b), False)
        End Operator
        Public Shared Operator <=(ByVal a As Field, ByVal b As Field) As Object
            Return CompilerServices.Operators.CompareObjectLessEqual(V(a), V(b), False)
        End Operator
        Public Shared Operator >=(ByVal a As Field, ByVal b As Object) As Object
            Return CompilerServices.Operators.CompareObjectGreaterEqual(V(a), V(b), False)
        End Operator
        Public Shared Operator >=(ByVal a As Object, ByVal b As Field) As Object
            Return CompilerServices.Operators.CompareObjectGreaterEqual(V(a), V(b), False)
        End Operator
        Public Shared Operator >=(ByVal a As Field, ByVal b As Field) As Object
            Return CompilerServices.Operators.CompareObjectGreaterEqual(V(a), V(b), False)
        End Operator
        Public Shared Operator +(ByVal a As Field, ByVal b As Object) As Object
            Return CompilerServices.Operators.AddObject(V(a), V(b))
        End Operator
        Public Shared Operator +(ByVal a As Object, ByVal b As Field) As Object
            Return CompilerServices.Operators.AddObject(V(a), V(b))
        End Operator
        Public Shared Operator +(ByVal a As Field, ByVal b As Field) As Object
            Return CompilerServices.Operators.AddObject(V(a), V(b))
        End Operator
        Public Shared Operator -(ByVal a As Field, ByVal b As Object) As Object
            Return CompilerServices.Operators.SubtractObject(V(a), V(b))
        End Operator
        Public Shared Operator -(ByVal a As Object, ByVal b As Field) As Object
            Return CompilerServices.Operators.SubtractObject(V(a), V(b))
        End Operator
        Public Shared Operator -(ByVal a As Field, ByVal b As Field) As Object
            Return CompilerServices.Operators.SubtractObject(V(a), V(b))
        End Operator
        Public Shared Operator *(ByVal a As Field, ByVal b As Object) As Object
            Return CompilerServices.Operators.MultiplyObject(V(a), V(b))
        End Operator
        Public Shared Operator *(ByVal a As Object, ByVal b As Field) As Object
            Return CompilerServices.Operators.MultiplyObject(V(a), V(b))
        End Operator
        Public Shared Operator *(ByVal a As Field, ByVal b As Field) As Object
            Return CompilerServices.Operators.MultiplyObject(V(a), V(b))
        End Operator
        Public Shared Operator /(ByVal a As Field, ByVal b As Object) As Object
            Return CompilerServices.Operators.DivideObject(V(a), V(b))
        End Operator
        Public Shared Operator /(ByVal a As Object, ByVal b As Field) As Object
            Return CompilerServices.Operators.DivideObject(V(a), V(b))
        End Operator
        Public Shared Operator /(ByVal a As Field, ByVal b As Field) As Object
            Return CompilerServices.Operators.DivideObject(V(a), V(b))
        End Operator
        Public Shared Operator &(ByVal a As Field, ByVal b As Object) As Object
            Return CompilerServices.Operators.ConcatenateObject(V(a), V(b))
        End Operator
        Public Shared Operator &(ByVal a As Object, ByVal b As Field) As Object
            Return CompilerServices.Operators.ConcatenateObject(V(a), V(b))
        End Operator
        Public Shared Operator &(ByVal a As Field, ByVal b As Field) As Object
            Return CompilerServices.Operators.ConcatenateObject(V(a), V(b))
        End Operator
        ' With a number, these come before the comparison of two Doubles that the widening to Double offers.
        Public Shared Operator =(ByVal a As Field, ByVal b As Double) As Object
            Return CompilerServices.Operators.CompareObjectEqual(V(a), b, False)
        End Operator
        Public Shared Operator <>(ByVal a As Field, ByVal b As Double) As Object
            Return CompilerServices.Operators.CompareObjectNotEqual(V(a), b, False)
        End Operator
        Public Shared Operator <(ByVal a As Field, ByVal b As Double) As Object
            Return CompilerServices.Operators.CompareObjectLess(V(a), b, False)
        End Operator
        Public Shared Operator >(ByVal a As Field, ByVal b As Double) As Object
            Return CompilerServices.Operators.CompareObjectGreater(V(a), b, False)
        End Operator
        Public Shared Operator <=(ByVal a As Field, ByVal b As Double) As Object
            Return CompilerServices.Operators.CompareObjectLessEqual(V(a), b, False)
        End Operator
        Public Shared Operator >=(ByVal a As Field, ByVal b As Double) As Object
            Return CompilerServices.Operators.CompareObjectGreaterEqual(V(a), b, False)
        End Operator
        Public Shared Widening Operator CType(ByVal a As Field) As Double
            Return CDbl(a.Value)
        End Operator

        Private Function C() As IConvertible
            Return TryCast(Value, IConvertible)
        End Function
        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return System.Type.GetTypeCode(Value.GetType())
        End Function
        Public Function ToBoolean(p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return C.ToBoolean(p)
        End Function
        Public Function ToChar(p As IFormatProvider) As Char Implements IConvertible.ToChar
            Return C.ToChar(p)
        End Function
        Public Function ToSByte(p As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return C.ToSByte(p)
        End Function
        Public Function ToByte(p As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return C.ToByte(p)
        End Function
        Public Function ToInt16(p As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return C.ToInt16(p)
        End Function
        Public Function ToUInt16(p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return C.ToUInt16(p)
        End Function
        Public Function ToInt32(p As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return C.ToInt32(p)
        End Function
        Public Function ToUInt32(p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return C.ToUInt32(p)
        End Function
        Public Function ToInt64(p As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return C.ToInt64(p)
        End Function
        Public Function ToUInt64(p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return C.ToUInt64(p)
        End Function
        Public Function ToSingle(p As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return C.ToSingle(p)
        End Function
        Public Function ToDouble(p As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return C.ToDouble(p)
        End Function
        Public Function ToDecimal(p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return C.ToDecimal(p)
        End Function
        Public Function ToDateTime(p As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return C.ToDateTime(p)
        End Function
        Public Function ToString1(p As IFormatProvider) As String Implements IConvertible.ToString
            Return C.ToString(p)
        End Function
        Public Function ToType(t As System.Type, p As IFormatProvider) As Object Implements IConvertible.ToType
            Return C.ToType(t, p)
        End Function
    End Class

    Public Class Parameter
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class Parameters
        Friend ReadOnly Lista As New List(Of Parameter)

        Default Public ReadOnly Property Item(ByVal Index As Object) As Parameter
            Get
                ' A name not in the list makes First throw an InvalidOperationException, where DAO
                ' raises its error 3265, item not found in this collection.
                If TypeOf Index Is String Then Return Lista.First(Function(p) String.Equals(p.Name, Index, StringComparison.OrdinalIgnoreCase))
                Return Lista(CInt(Index))
            End Get
        End Property
    End Class

    Public Class QueryDef
        Private ReadOnly _conn As SqliteConnection
        Private ReadOnly _sql As String
        Public ReadOnly Property Parameters As New Parameters

        Friend Sub New(ByVal conn As SqliteConnection, ByVal sql As String)
            _conn = conn
            Dim l = Jet.Parametros(sql, conn)
            If l.Count > 0 AndAlso Jet.Parametros(sql).Count = 0 Then sql = "PARAMETERS [" & String.Join("], [", l) & "]; " & sql ' Jet's undeclared parameters
            _sql = sql
            For Each n In l
                Parameters.Lista.Add(New Parameter With {.Name = n})
            Next
        End Sub

        Private Function Valores() As Dictionary(Of String, Object)
            Return Parameters.Lista.ToDictionary(Function(p) p.Name, Function(p) p.Value, StringComparer.OrdinalIgnoreCase)
        End Function

        Public Function OpenRecordset(Optional ByVal Type As Object = Nothing, Optional ByVal Options As Object = Nothing) As Recordset
            Return New Recordset(_conn, _sql, Valores(), Type)
        End Function

        Public Sub Execute(Optional ByVal Options As Object = Nothing)
            Jet.Ejecutar(_conn, _sql, Valores(), Not (TypeOf Options Is Integer OrElse TypeOf Options Is [Enum]) OrElse (CInt(Options) And RecordsetOptionEnum.dbFailOnError) = 0)
        End Sub

        ''' <summary>
        ''' Close does nothing, so the QueryDef stays usable afterwards, while in DAO a closed
        ''' QueryDef can no longer be used.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

End Namespace
