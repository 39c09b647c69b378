' Builds an accounts-receivable balance table in the database at MiRuta and provides helpers for
' grids, connections and null values. ArmaTablaCxC opens its connection through ConectarBD and
' runs a chain of SQL statements. Each step reads one scratch table prefixed by UID and writes the
' next, alternating between the names NombreTabla and NombreTabla & "1", then drops the table it
' read. LlenaDGV binds a DataGridView to an OleDb query, while LlenaDGVUnbound copies a DAO
' recordset row by row into a grid that already has its columns. Ubicarse searches the rows a grid
' already shows.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports DAO.OleDb
Imports System.Net.NetworkInformation
Imports System.Text.RegularExpressions
Imports VB = Microsoft.VisualBasic

Partial Module Declaraciones

    ''' <summary>
    ''' The result is left in the table UID &amp; NombreTabla &amp; "1", and the name UID &amp;
    ''' NombreTabla is dropped by the end. Any earlier table with either name must be gone before
    ''' the call, because SELECT INTO fails when its target already exists. Barra is called with
    ''' values that grow from 0 to 60 times MiAjusteBarra, except the first call, which is always 0.
    ''' </summary>
    Public Sub ArmaTablaCxC(ByRef NombreTabla As String, ByRef SinCortes As Boolean, Optional ByVal MiAjusteBarra As Double = 1)
        Dim WhereV, WhereC, WhereCC As String
        Dim SQL As String
        Dim DBG As DAO.Database

        Barra(0)
        ' With SinCortes, all sales and all collections are used. Otherwise sales are limited to
        ' subdiario<=Controli and collections to fecha_pago<=Controld, and WhereCC applies the
        ' same date cut in step 3.
        If SinCortes Then
            WhereV = ""
            WhereC = ""
            WhereCC = ""
        Else
            WhereV = " where subdiario<=" & Controli
            WhereC = " where fecha_pago<=#" & AFechaServer(Controld) & "#"
            WhereCC = " and " & MNube & "vcobros.fecha_pago<=#" & AFechaServer(Controld) & "#"
        End If

        DBG = ConectarBD(MiRuta)

        'Arma la Query auxiliar que va a contener todos los saldos parciales (en pesos)
        SQL = "Select cuit, proveedor, dia, tipo_compr, numero, " _
            & "bruto+0.0001 as bruto2, " _
            & "neto, 0 as días, null as Ven, null as Suc, null as imput " _
            & "into " & UID & NombreTabla & " from " & MNube & "VVentas " & WhereV
        ' Each invoice line gets 0.0001 added. For example, an invoice of 1000 paid with 400 gives
        ' rows of 1000.0001 and -400. The next step sums them to 600.0001.
        DBG.Execute(SQL)

        'Agrega los Pagos Parciales
        Barra(10 * MiAjusteBarra) 'Paso 1

        SQL = "Insert into " & UID & NombreTabla _
            & " Select cuit, proveedor, dia, tipo_compr, numero, " _
            & "-pagos as bruto2, 0 as días " _
            & "from " & MNube & "VCobros " & WhereC
        DBG.Execute(SQL)

        'Suma los montos parciales para los casos en que haya más de una línea por cada número de comprobante
        '(para casos, por ejemplo, en que una misma Factura, tenga una porción neta y otra No Gravada o se haya hecho un pago parcial 
        'idéntico a otro)
        'Al mismo tiempo, corrige los casos en que el CUIT haya quedado con un valor nulo
        Barra(17 * MiAjusteBarra) 'Paso 2

        ' The HAVING clause drops receipts whose net amount lies within ±0.009. For example, an
        ' invoice of 1000 fully paid sums to 0.0001 and disappears from the table.
        SQL = "Select iif(cuit='00-00000000-0','----- SIN CUIT -----',proveedor) as nombre, cuit, proveedor, " _
            & "dia, tipo_compr, numero, sum(bruto2) as bruto, días, ven, suc, imput " _
            & "into " & UID & NombreTabla & "1 from " & UID & NombreTabla & " " _
            & "Group by cuit, proveedor, dia, tipo_compr, numero, días, ven, suc, imput " _
            & "having sum(bruto2)>0.009 or sum(bruto2)<-0.009"
        DBG.Execute(SQL)

        Barra(24 * MiAjusteBarra) 'Paso 3
        ' The pre-grouping table is no longer needed, and dropping it frees its name for the
        ' SELECT INTO in the next statement.
        DBG.Execute("Drop table " & UID & NombreTabla)
        ' The filter on VCobros columns keeps only balance rows that have a matching collection
        ' numbered 'Anticipo' or 'Ajuste  ' whose sign differs from the balance. For those rows,
        ' total is the sum of the negated payments.
        DBG.Execute("Select sum(-" & MNube & "VCobros.pagos) as total, " _
            & UID & NombreTabla & "1.nombre, " _
            & UID & NombreTabla & "1.cuit, " _
            & UID & NombreTabla & "1.proveedor, " _
            & UID & NombreTabla & "1.dia, " _
            & UID & NombreTabla & "1.tipo_compr, " _
            & UID & NombreTabla & "1.numero, " _
            & "max(" & UID & NombreTabla & "1.bruto) as bruto, " _
            & UID & NombreTabla & "1.días, " _
            & UID & NombreTabla & "1.ven, " _
            & UID & NombreTabla & "1.suc, " _
            & UID & NombreTabla & "1.imput " _
            & "into [" & UID & NombreTabla & "] from " & UID & NombreTabla & "1 " _
            & "left JOIN " & MNube & "VCobros ON " & UID & NombreTabla & "1.cuit=" & MNube & "VCobros.cuit and " _
            & UID & NombreTabla & "1.dia=" & MNube & "VCobros.dia and " _
            & UID & NombreTabla & "1.numero=" & MNube & "VCobros.numero " _
            & "where (left(" & MNube & "VCobros.numero,8)='Anticipo' or left(" & MNube & "VCobros.numero,8)='Ajuste  ') and " _
            & "sgn(" & MNube & "VCobros.pagos)<>sgn(" & UID & NombreTabla & "1.bruto) " & WhereCC _
            & " group by " & UID & NombreTabla & "1.dia, " _
            & UID & NombreTabla & "1.numero, " _
            & UID & NombreTabla & "1.nombre, " _
            & UID & NombreTabla & "1.cuit, " _
            & UID & NombreTabla & "1.proveedor, " _
            & UID & NombreTabla & "1.tipo_compr, " _
            & UID & NombreTabla & "1.días, " _
            & UID & NombreTabla & "1.ven, " _
            & UID & NombreTabla & "1.suc, " _
            & UID & NombreTabla & "1.imput")

        'Guarda los comprobantes originales en la Tabla Definitiva
        Barra(31 * MiAjusteBarra) 'Paso 4
        ' The SELECT lists total and then table1.*, so it relies on the column order of step 3
        ' (nombre, cuit, proveedor, dia, tipo_compr, numero, bruto, días, ven, suc, imput). Both
        ' must change together. For normal receipts, total is the original sale bruto plus 0.0015,
        ' and it is Null when no VVentas row matches.
        DBG.Execute("Insert into " & UID & NombreTabla _
            & " Select " & MNube & "VVentas.bruto+0.0015 as total, " & UID & NombreTabla & "1.* " _
            & "from " & UID & NombreTabla & "1 " _
            & "left JOIN " & MNube & "VVentas ON " & UID & NombreTabla & "1.cuit=" & MNube & "VVentas.cuit and " _
            & UID & NombreTabla & "1.proveedor=" & MNube & "VVentas.proveedor and " _
            & UID & NombreTabla & "1.dia=" & MNube & "VVentas.dia and " _
            & UID & NombreTabla & "1.tipo_compr=" & MNube & "VVentas.tipo_compr and " _
            & UID & NombreTabla & "1.numero=" & MNube & "VVentas.numero " _
            & "where left(" & UID & NombreTabla & "1.numero,8)<>'Anticipo' and left(" & UID & NombreTabla & "1.numero,8)<>'Ajuste  '")
        ' días becomes the age in days, measured from the earlier of today and Controld. For
        ' example, with a cut date of March 31 and dia March 1, días is 30.
        DBG.Execute("Update " & UID & NombreTabla & " set días=#" & AFechaServer(IIf(Today < Controld, Today, Controld)) & "#-dia")
        DBG.Execute("DROP table " & UID & NombreTabla & "1")

        'Agrega una columna con el importe en U$S
        Barra(38 * MiAjusteBarra) 'Paso 5
        ' USS adds up the detail amounts including VAT. For example, importe 100 with iva 21 gives
        ' 121. TC is abs(total)/USS. ven, suc and imput are left out here so that step 6 can bring
        ' them back from VVentas without a name clash.
        DBG.Execute("Select total, " _
             & "nombre, " _
             & UID & NombreTabla & ".cuit, " _
             & UID & NombreTabla & ".proveedor, " _
             & UID & NombreTabla & ".dia, " _
             & UID & NombreTabla & ".tipo_compr, " _
             & UID & NombreTabla & ".numero, " _
             & UID & NombreTabla & ".bruto, " _
             & "días, sum(" & MNube & "VDetall.importe*(1+" & MNube & "vdetall.iva/100)) as USS, " _
             & "abs(" & UID & NombreTabla & ".Total)/sum(" & MNube & "VDetall.importe*(1+" & MNube & "vdetall.iva/100)) as TC into " _
             & UID & NombreTabla & "1 from " & UID & NombreTabla & " left JOIN " & MNube & "VDetall ON " _
             & UID & NombreTabla & ".tipo_compr=" & MNube & "VDetall.tipo_compr and " _
             & UID & NombreTabla & ".numero=" & MNube & "VDetall.numero " _
             & "group by total, " _
             & "nombre, " _
             & UID & NombreTabla & ".cuit, " _
             & UID & NombreTabla & ".proveedor, " _
             & UID & NombreTabla & ".dia, " _
             & UID & NombreTabla & ".bruto, " _
             & "días, " _
             & UID & NombreTabla & ".tipo_compr, " _
             & UID & NombreTabla & ".numero")
        DBG.Execute("DROP table " & UID & NombreTabla)
        ' USS takes the sign of total, so credit-type rows carry negative foreign amounts too.
        DBG.Execute("Update " & UID & NombreTabla & "1 set USS=-USS where total<0")

        'Agrega el número de Vendedor y Sucursal y la Moneda
        Barra(45 * MiAjusteBarra) 'Paso 6
        ' The join uses only tipo_compr and numero, so each matching sale row adds its Moneda,
        ' vende, sucursal, imputacion and cuotas to the balance row.
        DBG.Execute("Select " & UID & NombreTabla & "1.*, Moneda as CodMoneda, vende as ven, sucursal as suc, imputacion as imput, cuotas " _
            & "into " & UID & NombreTabla & " from " & UID & NombreTabla & "1 " _
            & "left JOIN " & MNube & "VVentas ON " & UID & NombreTabla & "1.tipo_compr=" & MNube & "VVentas.tipo_compr and " _
            & UID & NombreTabla & "1.numero=" & MNube & "VVentas.numero")
        DBG.Execute("DROP table " & UID & NombreTabla & "1")

        Barra(52 * MiAjusteBarra) 'Paso 7
        ' SaldoME scales USS by the share of the document still owed. For example, bruto 605,
        ' total 1210 and USS 100 give 50. CuotaUSS divides USS by cuotas. Rows with CodMoneda 0
        ' get USSRep 0 and an empty MonedaRep.
        DBG.Execute("Select " & UID & NombreTabla & ".*, " _
            & "VMonedas.Nombre as Moneda, " _
            & "iif(" & UID & NombreTabla & ".CodMoneda=0,''," _
            & "VMonedas.nombre+'='+Format(" & UID & NombreTabla & ".TC,'Fixed')) as MonedaRep, " _
            & "iif(" & UID & NombreTabla & ".CodMoneda=0,0," & UID & NombreTabla & ".USS) as USSRep, " _
            & "bruto/total*USS as SaldoME, " _
            & "iif(USSRep<>0,Null, bruto) as SaldoMN, " _
            & "iif(" & UID & NombreTabla & ".CodMoneda=0,0," & UID & NombreTabla & ".USS/cuotas) as CuotaUSS " _
            & "into " & UID & NombreTabla & "1 from " & UID & NombreTabla _
            & " left JOIN VMonedas ON " & UID & NombreTabla & ".CodMoneda=VMonedas.codigo")
        ' Rows with no foreign-currency amount end with Null foreign fields, so only one of
        ' SaldoME and SaldoMN is filled per row.
        DBG.Execute("Update " & UID & NombreTabla & "1 set MonedaRep='', USSRep=Null, " _
            & "SaldoME=Null where USSRep=0 or isnull(USSRep)")
        DBG.Execute("DROP table " & UID & NombreTabla)

        Barra(60 * MiAjusteBarra)
        DBG.Close()
    End Sub

    ''' <summary>
    ''' The data adapter opens its own connection from Con, so it is separate from the DAO
    ''' connections used elsewhere in this module.
    ''' </summary>
    Public Sub LlenaDGV(ByVal Con As String, ByVal Sql As String, ByVal DGV As DataGridView, Optional ByVal BorraSelección As Boolean = True)
        Dim DS As New DataSet
        Dim da As New OleDbDataAdapter(Sql, Con)

        da.Fill(DS, "table1")
        ' Mono matches DataPropertyName to the query's field case-sensitively (sorting fails otherwise).
        For Each Col As DataGridViewColumn In DGV.Columns
            ' When a grid column's DataPropertyName matches a query column, the query column is
            ' renamed to the grid's spelling. This makes the bound names match exactly.
            If Col.DataPropertyName <> "" AndAlso DS.Tables("table1").Columns.Contains(Col.DataPropertyName) Then DS.Tables("table1").Columns(Col.DataPropertyName).ColumnName = Col.DataPropertyName
        Next
        ' A grid with columns defined in advance shows only those columns. An empty grid builds
        ' one column per query field.
        If DGV.ColumnCount > 0 Then
            DGV.AutoGenerateColumns = False
        Else
            DGV.AutoGenerateColumns = True
        End If
        ' Under Mono a rebound grid with a new row keeps a stray row, or loses the new row, unless it is off meanwhile.
        DGV.CancelEdit() : Dim Nueva As Boolean = DGV.AllowUserToAddRows : DGV.AllowUserToAddRows = False
        DGV.DataSource = DS
        DGV.DataMember = "table1"
        DGV.AllowUserToAddRows = Nueva
        ' With BorraSelección, the grid is left with no current cell, so no row shows as selected
        ' after the reload.
        If BorraSelección Then DGV.CurrentCell = Nothing
        da.Dispose()
    End Sub

    ''' <summary>
    ''' The grid must already have at least as many columns as rs has fields, in the same order. The
    ''' recordset is read from its current position up to EOF and is not rewound or closed here.
    ''' </summary>
    Public Sub LlenaDGVUnbound(ByVal rs As DAO.Recordset, ByVal DGV As DataGridView)
        ' One buffer is reused for every row, and it supports at most 101 fields. Any slots beyond
        ' the field count stay Nothing.
        Dim MiValorCol(100) As Object
        Dim a As Integer, i As Integer
        Dim aType As Byte

        i = rs.Fields.Count - 1
        For a = 0 To i
            aType = CType(rs.Fields(a), DAO.Field).Type
            ' Each column's ValueType is set from the DAO field type code. Codes not listed here
            ' leave the column's current ValueType unchanged.
            Select Case aType
                Case 1 : DGV.Columns(a).ValueType = GetType(Boolean)
                Case 2 : DGV.Columns(a).ValueType = GetType(Byte)
                Case 3 : DGV.Columns(a).ValueType = GetType(Integer)
                Case 4 : DGV.Columns(a).ValueType = GetType(Long)
                Case 5 : DGV.Columns(a).ValueType = GetType(Double)
                Case 6 : DGV.Columns(a).ValueType = GetType(Single)
                Case 7 : DGV.Columns(a).ValueType = GetType(Double)
                Case 8 : DGV.Columns(a).ValueType = GetType(Date)
                Case 10 : DGV.Columns(a).ValueType = GetType(String)
            End Select
        Next a

        While Not rs.EOF
            i = rs.Fields.Count - 1
            For a = 0 To i
                MiValorCol(a) = CType(rs.Fields(a), DAO.Field).Value
            Next a
            DGV.Rows.Add(MiValorCol)
            rs.MoveNext()
        End While
    End Sub

    ''' <summary>
    ''' Opening is tried with the path as given, then in upper, lower and proper case, waiting 0.5,
    ''' 1 and 2 seconds between attempts. Only the final failure reaches the user.
    ''' </summary>
    Public Function ConectarBD(ByVal RutaDB As String) As DAO.Database
        Do
            Try
                ConectarBD = Mdb.OpenDatabase(RutaDB)
            Catch
                Threading.Thread.Sleep(500)
                Try
                    ConectarBD = Mdb.OpenDatabase(RutaDB.ToUpper)
                Catch
                    Threading.Thread.Sleep(1000)
                    Try
                        ConectarBD = Mdb.OpenDatabase(RutaDB.ToLower)
                    Catch
                        Threading.Thread.Sleep(2000)
                        Try
                            ConectarBD = Mdb.OpenDatabase(StrConv(RutaDB, vbProperCase))
                        Catch ex As Exception
                            ' Cancel ends the whole application. Retry restarts the sequence from
                            ' the path as given, so this loop returns only with an open database.
                            If MsgBox("La base de datos '" & RutaDB & "' no se encuentra disponible." _
                               & vbCrLf & vbCrLf & "Verifique que la red LAN de su organización " _
                               & "esté funcionando correctamente." & vbCrLf & vbCrLf & ex.Message,
                               MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical) = MsgBoxResult.Cancel Then
                                End
                            Else
                                Continue Do
                            End If
                        End Try
                    End Try
                End Try
            End Try
            ' Reached only after one of the four opens succeeds.
            Exit Do
        Loop
        Return ConectarBD
    End Function

    ''' <summary>
    ''' Turns both DBNull and Nothing into an empty string, and any other value into its ToString
    ''' text.
    ''' </summary>
    Public Function NulltoNada(ByVal Objeto As Object) As String
        If IsDBNull(Objeto) Then
            Return ""
        Else
            If IsNothing(Objeto) = True Then
                Return ""
            Else
                Return Objeto.ToString
            End If
        End If
    End Function

    ''' <summary>
    ''' A missing date becomes 1/1/1800 when Tipo is 0 and 1/1/2800 for any other Tipo, so callers
    ''' can use it as a low or high limit.
    ''' </summary>
    Public Function NulltoFecha(ByVal Objeto As Object, ByVal Tipo As Byte) As Date
        Dim RetValue As Date

        If Tipo = 0 Then RetValue = #1/1/1800# Else RetValue = #1/1/2800#
        If IsDBNull(Objeto) Then
            Return RetValue
        ElseIf Objeto = Nothing Then
            Return RetValue
        ElseIf CStr(Objeto) = "  /  /    " Or CStr(Objeto) = "  /  /" Then
            Return RetValue
        Else
            ' Any other value is converted from its text to a Date using VB's implicit conversion.
            Return Objeto.ToString
        End If
    End Function

    ''' <summary>
    ''' Returns True and, with Posiciona, moves to the first row from the top whose column texts
    ''' start with every given Texto, ignoring case. For example, Texto1 "gar" matches a cell
    ''' showing "García". It compares FormattedValue, so it matches the displayed text, and DBNull
    ''' counts as empty.
    ''' </summary>
    Public Function Ubicarse(ByVal Col1 As Integer, ByVal ColMuestra As Integer, ByVal Posiciona As Boolean, ByVal Grid As DataGridView, ByVal Texto1 As String, Optional ByVal Col2 As Integer = 0, _
                             Optional ByVal Texto2 As String = "", Optional ByVal Col3 As Integer = 0, Optional ByVal Texto3 As String = "", _
                             Optional ByVal Col4 As Integer = 0, Optional ByVal Texto4 As String = "") As Boolean
        Dim i As Integer = 0
        Dim A1, A2, A3 As String

        ' A negative ColMuestra means the new current cell stays in the column the user is already
        ' on.
        If ColMuestra < 0 Then
            Try
                If Not IsNothing(Grid.CurrentCell) Then ColMuestra = Grid.CurrentCell.ColumnIndex
            Catch
            End Try
        End If
        Ubicarse = False
        ' The number of criteria is set by the last non-empty Texto. An empty Texto in an earlier
        ' position is cut to length 0 and so matches every row.
        If Texto4 <> "" Then
            While i < Grid.Rows.Count
                A1 = VB.Left(IIf(Grid(Col1, i).Value Is System.DBNull.Value, "", Grid(Col1, i).FormattedValue), Len(Texto1)).ToUpper
                A2 = VB.Left(IIf(Grid(Col2, i).Value Is System.DBNull.Value, "", Grid(Col2, i).FormattedValue), Len(Texto2)).ToUpper
                A3 = VB.Left(IIf(Grid(Col3, i).Value Is System.DBNull.Value, "", Grid(Col3, i).FormattedValue), Len(Texto3)).ToUpper
                Dim a4 As String = VB.Left(IIf(Grid(Col4, i).Value Is System.DBNull.Value, "", Grid(Col4, i).FormattedValue), Len(Texto4)).ToUpper
                If A1 = Texto1.ToUpper And A2 = Texto2.ToUpper And A3 = Texto3.ToUpper And a4 = Texto4.ToUpper Then
                    If Posiciona Then
                        Try
                            Grid.CurrentCell = Grid.Item(ColMuestra, i)
                        Catch
                            ' When the requested column cannot take the current cell, the first
                            ' displayed column of the same row is used instead.
                            Grid.CurrentCell = Grid.Item(Grid.FirstDisplayedCell.ColumnIndex, i)
                        End Try
                    End If
                    Ubicarse = True : Exit While
                End If
                i = i + 1
            End While
        ElseIf Texto3 <> "" Then
            While i < Grid.Rows.Count
                A1 = VB.Left(IIf(Grid(Col1, i).Value Is System.DBNull.Value, "", Grid(Col1, i).FormattedValue), Len(Texto1)).ToUpper
                A2 = VB.Left(IIf(Grid(Col2, i).Value Is System.DBNull.Value, "", Grid(Col2, i).FormattedValue), Len(Texto2)).ToUpper
                A3 = VB.Left(IIf(Grid(Col3, i).Value Is System.DBNull.Value, "", Grid(Col3, i).FormattedValue), Len(Texto3)).ToUpper
                If A1 = Texto1.ToUpper And A2 = Texto2.ToUpper And A3 = Texto3.ToUpper Then
                    If Posiciona Then
                        Try
                            Grid.CurrentCell = Grid.Item(ColMuestra, i)
                        Catch
                            Grid.CurrentCell = Grid.Item(Grid.FirstDisplayedCell.ColumnIndex, i)
                        End Try

                    End If
                    Ubicarse = True : Exit While
                End If
                i = i + 1
            End While
        ElseIf Texto2 <> "" Then
            While i < Grid.Rows.Count
                A1 = VB.Left(IIf(Grid(Col1, i).Value Is System.DBNull.Value, "", Grid(Col1, i).FormattedValue), Len(Texto1)).ToUpper
                A2 = VB.Left(IIf(Grid(Col2, i).Value Is System.DBNull.Value, "", Grid(Col2, i).FormattedValue), Len(Texto2)).ToUpper
                If A1 = Texto1.ToUpper And A2 = Texto2.ToUpper Then
                    If Posiciona Then
                        Try
                            Grid.CurrentCell = Grid.Item(ColMuestra, i)
                        Catch
                            Grid.CurrentCell = Grid.Item(Grid.FirstDisplayedCell.ColumnIndex, i)
                        End Try

                    End If
                    Ubicarse = True : Exit While
                End If
                i = i + 1
            End While
        Else
            While i < Grid.Rows.Count
                A1 = VB.Left(IIf(Grid(Col1, i).Value Is System.DBNull.Value, "", Grid(Col1, i).FormattedValue), Len(Texto1)).ToUpper
                If A1 = Texto1.ToUpper Then
                    If Posiciona Then
                        Try
                            Grid.CurrentCell = Grid.Item(ColMuestra, i)
                        Catch
                            Grid.CurrentCell = Grid.Item(Grid.FirstDisplayedCell.ColumnIndex, i)
                        End Try
                    End If
                    Ubicarse = True : Exit While
                End If
                i = i + 1
            End While
        End If
    End Function

End Module
