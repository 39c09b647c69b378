' Stands in for System.Data.OleDb with the Jet 4.0 provider (Mono's throws NotImplementedException):
' the adapter and command builder the program names, over the same engine as DAO (Jet.vb).
Imports System.Data
Imports Mono.Data.Sqlite

Namespace DAO.OleDb

    Public Class OleDbDataAdapter
        Implements IDisposable
        Private ReadOnly _sql As String
        Private ReadOnly _ruta As String
        Private ReadOnly _filas As New Dictionary(Of DataRow, Long)
        Private _tabla As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            _sql = selectCommandText
            For Each parte In selectConnectionString.Split(";"c)
                Dim kv = parte.Split({"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then _ruta = kv(1).Trim()
            Next
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using conn = Jet.Abrir(_ruta)
                Dim r = Jet.Consultar(conn, _sql, Nothing, True)
                _tabla = r.Tabla
                Dim dt = If(dataSet.Tables.Contains(srcTable), dataSet.Tables(srcTable), dataSet.Tables.Add(srcTable))
                For i = 0 To r.Nombres.Count - 1
                    ' A column with no rows to type it is a number, or text where Jet types it so: a string literal ('' as banco).
                    Dim Literal = Text.RegularExpressions.Regex.IsMatch(_sql, "'[^']*'\s+as\s+" & Text.RegularExpressions.Regex.Escape(r.Nombres(i)) & "\b", Text.RegularExpressions.RegexOptions.IgnoreCase)
                    If Not dt.Columns.Contains(r.Nombres(i)) Then dt.Columns.Add(r.Nombres(i), If(r.Tipos(i), If(Literal, GetType(String), GetType(Double))))
                Next
                For k = 0 To r.Filas.Count - 1
                    Dim fila = dt.NewRow()
                    For i = 0 To r.Nombres.Count - 1
                        fila(r.Nombres(i)) = r.Filas(k)(i)
                    Next
                    dt.Rows.Add(fila)
                    fila.AcceptChanges()
                    If _tabla IsNot Nothing Then _filas(fila) = r.RowIds(k)
                Next
                Return r.Filas.Count
            End Using
        End Function

        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Update(dataSet.Tables(srcTable))
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            If _tabla Is Nothing Then Throw New InvalidOperationException("La consulta no permite actualizar.")
            Dim n = 0
            Using conn = Jet.Abrir(_ruta)
                For Each fila As DataRow In dataTable.Rows.Cast(Of DataRow).ToList()
                    Dim cols As New List(Of String), vals As New List(Of Object)
                    If fila.RowState = DataRowState.Added OrElse fila.RowState = DataRowState.Modified Then
                        For Each c As DataColumn In dataTable.Columns
                            ' A changed row writes the columns changed: an AutoNumber (a key left empty in a row added here) is not written.
                            If fila.RowState = DataRowState.Modified AndAlso Equals(fila(c), fila(c, DataRowVersion.Original)) Then Continue For
                            cols.Add(c.ColumnName) : vals.Add(fila(c))
                        Next
                    End If
                    Select Case fila.RowState
                        Case DataRowState.Added
                            _filas(fila) = Jet.Insertar(conn, _tabla, cols, vals)
                        Case DataRowState.Modified
                            Jet.Actualizar(conn, _tabla, cols, vals, _filas(fila))
                        Case DataRowState.Deleted
                            Jet.Bruto(conn, "DELETE FROM " & Jet.Cita(_tabla) & " WHERE rowid=" & _filas(fila), Nothing)
                        Case Else
                            Continue For
                    End Select
                    fila.AcceptChanges()
                    n += 1
                Next
            End Using
            Return n
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbCommandBuilder
        ''' <summary>
        ''' The adapter is ignored in this stub. The real OleDbCommandBuilder generates the
        ''' adapter's insert, update and delete commands when Update runs. Here
        ''' OleDbDataAdapter.Update writes the rows itself, whether a builder was made or not.
        ''' </summary>
        Public Sub New(ByVal adapter As OleDbDataAdapter)
        End Sub
    End Class

End Namespace
