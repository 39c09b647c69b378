Imports System.IO
Imports System.Text
Imports DAO

Partial Module Declaraciones

    Public Function MiTextBloqueo(ByVal Full As Boolean) As String
        Dim SB As StringBuilder
        Dim Tamaño As Integer
        Dim Caracteres As String
        Dim Caracter As Char
        Dim Indice As Integer
        If Full Then Caracteres = "123456789" : Else Caracteres = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ"
        SB = New StringBuilder()
        ' Instancio el objeto Random donde se generan los valores
        Static r As Random = New Random()
        For Tamaño = 1 To 12
            Indice = r.Next(0, Caracteres.Length)
            ' Busco un carácter aleatorio en el rango especificado por la longitud de la cadena disponibles
            Caracter = Caracteres(Indice)
            ' Agrego el caracter seleccionado a la cadena generada
            SB.Append(Caracter)
        Next

        Return SB.ToString
    End Function

    ''' <summary>
    ''' Hides or reveals par_secret by XOR-ing each character with the matching character of
    ''' Password, which is repeated as often as needed. Applying it twice with the same password
    ''' gives back the original text. par_secret is ByRef and is changed in place, so the caller's
    ''' variable holds the same result that is returned.
    ''' </summary>
    Public Function Encriptacion(ByRef par_secret As String, Optional ByVal Password As String = "SISTEMAS INFORMACION") As String
        ' The Mid index maps position MyPos onto the password: in VB a True comparison is -1, so
        ' when MyPos Mod MyLen is 0 the term adds MyLen. With a 20-character password, position 20
        ' gives 0 + 20 = 20 and position 21 gives 1. An empty Password makes Mod divide by zero
        ' for any non-empty secret.
        Dim MyLen As Short, MyPos As Short, MyPass As Short
        ' Cache the length of the password.
        MyLen = Len(Password)
        ' Increment through secret.
        For MyPos = 1 To Len(par_secret)
            ' Get next character from password.
            MyPass = Asc(Mid(Password, (MyPos Mod MyLen) - (MyLen * ((MyPos Mod MyLen) = 0)), 1))
            ' Put small pseudo-random number in character.
            Mid(par_secret, MyPos, 1) = Chr(Asc(Mid(par_secret, MyPos, 1)) Xor MyPass)
        Next
        ' XOR of two character codes in the 0 to 255 range stays in that range, so Chr always gets
        ' a valid code.
        Encriptacion = par_secret
    End Function

    ''' <summary>
    ''' Returns True only when MiDir is non-empty and names an existing directory. Avisa shows a
    ''' message only when the folder is missing. An empty path returns False without a message.
    ''' </summary>
    Public Function Controles(ByRef MiDir As String, ByRef Avisa As Boolean) As Boolean
        Dim MiDir_Creada As DirectoryInfo
        If MiDir = "" Then Controles = False : Exit Function
        MiDir_Creada = New DirectoryInfo(MiDir)
        If Not MiDir_Creada.Exists Then
            If Avisa Then MsgBox("La carpeta es inexistente.", MsgBoxStyle.Critical)
            Controles = False : Exit Function
        End If
        Controles = True
    End Function

    ''' <summary>
    ''' Adds the numeric values of the first three characters of Parámetro. A non-digit character,
    ''' or a position past the end of the string, gives Val of 0. For example, "4a7x" gives 4 + 0 +
    ''' 7 = 11.
    ''' </summary>
    Public Function Calcula(ByRef Parámetro As String) As Integer
        Dim i As Integer : Calcula = 0
        For i = 1 To 3
            Calcula = Calcula + Val(Mid(Parámetro, i, 1))
        Next
    End Function

    ''' <summary>
    ''' Works out the stock balance that will remain after the movement and warns when it is below
    ''' zero. Cantidad is ByRef, so on return the caller's value is the projected balance, not the
    ''' original quantity.
    ''' </summary>
    Public Sub StockNegativo(ByRef Artículo As String, ByRef Cantidad As Double, ByRef Tipo As Byte)
        Dim DBS As DBEngine, DB As Database, RS As Recordset
        Dim ArtSQL As String
        'Si se permite stock negativo sale
        If CatStock <> 1 Or StNegativo <> 1 Then Exit Sub
        ' Single quotes are doubled because the code is inserted into SQL string literals.
        ArtSQL = Replace(Artículo, "'", "''")
        'Calcula el stock del insumo.
        DBS = New DBEngine
        ' With Tipo 1 the movement is treated as an outgoing quantity, so it is negated before the
        ' existing totals are added.
        If Tipo = 1 Then Cantidad = -Cantidad
        DB = DBS.OpenDatabase(MiRuta)
        'Cantidades positivas válidas (para stock).
        RS = DB.OpenRecordset("Select sum(cantidad) from " & MNube & "SStock where tipo=1 and not isnull(numero) and codigo='" & ArtSQL & "' group by codigo", RecordsetTypeEnum.dbOpenSnapshot)
        If Not RS.EOF Then Cantidad = Cantidad + RS.Fields(0).Value
        RS.Close()
        ' Adds type 1 stock rows that have no numero, counted only where they match a purchase
        ' whose fecha is still null.
        RS = DB.OpenRecordset("Select sum(cantidad) from " & MNube & "SStock, " & MNube & "CCompras where tipo=1 and isnull(fecha) and isnull(" & MNube & "sstock.numero) and " & MNube & "CCompras.cuit=" & MNube & "sstock.cuit and " & MNube & "SStock.tipo_compr=" & MNube & "CCompras.tipo_compr and " & MNube & "CCompras.numero=" & MNube & "sstock.nrofact and codigo='" & ArtSQL & "' group by codigo", RecordsetTypeEnum.dbOpenSnapshot)
        If Not RS.EOF Then Cantidad = Cantidad + RS.Fields(0).Value
        RS.Close()
        RS = DB.OpenRecordset("Select sum(cantidad) from " & MNube & "SStock where tipo=0 and codigo='" & ArtSQL & "' group by codigo", RecordsetTypeEnum.dbOpenSnapshot)
        If Not RS.EOF Then Cantidad = Cantidad + RS.Fields(0).Value
        RS.Close()
        'Cantidades negativas (para stock).
        RS = DB.OpenRecordset("Select sum(cantidad) from " & MNube & "SStock where tipo=2 and not isnull(numero) and codigo='" & ArtSQL & "'", RecordsetTypeEnum.dbOpenSnapshot)
        If Not RS.EOF Then Cantidad = Cantidad - Nulo(RS.Fields(0).Value, 0)
        RS.Close()
        ' Writes the sale lines for this article into a temporary table prefixed with UID.
        ' Comprobante types in the listed set get Signo -1 and all others get 1.
        DB.Execute("Select subdiario, " & MNube & "VVentas.numero as numero," & MNube & "VDetall.tipo_compr as tipo_compr," & MNube & "VDetall.codigo, cantidad, iif(" & MNube & "vventas.tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'),-1,1) as Signo into " & UID & "ResA1 from " & MNube & "VVentas, " & MNube & "VDetall where " & MNube & "VVentas.tipo_compr=" & MNube & "VDetall.tipo_compr and " & MNube & "VVentas.numero=" & MNube & "VDetall.numero and " & MNube & "VDetall.codigo='" & ArtSQL & "'")
        ' The LEFT JOIN leaves SC null for sale lines with no stock row matching on comprobante,
        ' number, date, code and quantity rounded to three decimals. Those lines are the sales not
        ' yet reflected in stock.
        DB.Execute("Select " & UID & "ResA1.cantidad as cantidad," & MNube & "sstock.cantidad as SC, Signo into " & UID & "ResA2 from " & UID & "ResA1 LEFT JOIN " & MNube & "SStock ON " & UID & "ResA1.tipo_compr=" & MNube & "sstock.tipo_compr and " & UID & "ResA1.numero=" & MNube & "sstock.nrofact and " & UID & "ResA1.subdiario=" & MNube & "sstock.fechafact and " & UID & "ResA1.codigo=" & MNube & "sstock.codigo and round(" & UID & "ResA1.cantidad,3)=round(" & MNube & "sstock.cantidad,3)")
        ' Each unmatched sale subtracts cantidad times signo. A sale of 5 with signo 1 subtracts
        ' 5, while a listed type with signo -1 adds 5 back.
        RS = DB.OpenRecordset("Select sum(-cantidad*signo) from " & UID & "ResA2 where isnull(SC)", RecordsetTypeEnum.dbOpenSnapshot)
        If Not RS.EOF Then Cantidad = Cantidad + Nulo(RS.Fields(0).Value, 0)
        RS.Close()
        ' Both temporary tables are dropped so the next call's SELECT INTO can create them again,
        ' since SELECT INTO cannot target an existing table.
        DB.Execute("Drop table " & UID & "ResA1")
        DB.Execute("Drop table " & UID & "ResA2")
        'Cantidades positivas no vendidas (para stock).
        On Error Resume Next
        'Supuestamente Nuevo.
        RS = DB.OpenRecordset("Select sum(cantidad) from " & UID & " where numero='" & Replace(Left(Artículo, 2), "'", "''") & "' and codigo='" & Replace(Right(Artículo, 8), "'", "''") & "' group by codigo", RecordsetTypeEnum.dbOpenSnapshot)
        'Supuestamente viejo.
        RS = DB.OpenRecordset("Select sum(cantidad) from " & UID & "St where codigo='" & ArtSQL & "' group by codigo", RecordsetTypeEnum.dbOpenSnapshot)
        'No hay error de sintaxis.
        If Not RS.EOF Then
            ' Errors from these reads are ignored. When the UID & "St" query succeeds, its total
            ' replaces the earlier result and is what gets used here. Tipo 0 adds those pending
            ' quantities and any other Tipo subtracts them.
            If Tipo = 0 Then
                Cantidad = Cantidad + RS.Fields(0).Value
            Else
                Cantidad = Cantidad - RS.Fields(0).Value
            End If
        End If
        RS.Close()
        On Error GoTo 0
        ' The resulting Cantidad is compared against zero, and the warning shows it with two
        ' decimals through the "Fixed" format.
        DB.Close()
        'Cantidad es lo que va a quedar en stock.
        If Cantidad < 0 Then MsgBox("Advertencia:" & Chr(13) & "El movimiento ingresado generará un saldo de stock negativo (" & Format(Cantidad, "Fixed") & ") en este artículo.", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Builds a per-document payables table, finishing as UID &amp; NombreTabla &amp; "1".
    ''' Purchases and payments are netted by document, adjusted by advances and adjustments, then
    ''' given elapsed days, foreign-currency amounts, currency, branch and imputation. Each step
    ''' creates a new table with SELECT INTO and drops the previous one, alternating between the two
    ''' names. Progress goes from 0 to 60 times MiAjusteBarra.
    ''' </summary>
    Public Sub ArmaTablaCxP(ByRef NombreTabla As String, ByRef SinCortes As Boolean, Optional ByVal MiAjusteBarra As Double = 1)
        Dim MiAjusteExec As String, MiAjusteWhere As String, MiAjusteCP As String, MyBD As Database
        Barra(0)
        ' With SinCortes every filter is empty. Otherwise purchases are cut at subdiario <=
        ' Controli, and payments at fecha_pago <= Controld.
        If SinCortes Then MiAjusteExec = "" : MiAjusteWhere = "" : MiAjusteCP = "" _
            Else MiAjusteExec = " where subdiario<=" & Controli : MiAjusteWhere =
            " where fecha_pago<=#" & AFechaServer(Controld) & "#" : MiAjusteCP =
            " and " & MNube & "CPagos.fecha_pago<=#" & AFechaServer(Controld) & "#"
        MyBD = ConectarBD(MiRuta)
        'Arma una tabla en la que apunta a cada nro de comprobante o pago.
        MyBD.Execute("Select cuit, proveedor, dia, tipo_compr, numero, bruto as bruto2, neto, 0 as días into [" & UID & NombreTabla & "] from " & MNube & "CCompras" & MiAjusteExec)
        Barra(10 * MiAjusteBarra)
        MyBD.Execute("Insert into [" & UID & NombreTabla & "] Select cuit, proveedor, dia, tipo_compr, numero, -pagos as bruto2, 0 as días from " & MNube & "CPagos " & MiAjusteWhere)
        Barra(17 * MiAjusteBarra)
        'Borra los cruces exactos.
        MyBD.Execute("Select iif(cuit='00-00000000-0','----- SIN CUIT -----',proveedor) as nombre, cuit, proveedor, dia, tipo_compr, numero, sum(bruto2) as bruto, días into [" & UID & NombreTabla & "1] from " & UID & NombreTabla & " group by cuit, proveedor, dia, tipo_compr, numero, días having sum(bruto2)>0.009 or sum(bruto2)<-0.009")
        Barra(24 * MiAjusteBarra)
        MyBD.Execute("Drop table " & UID & NombreTabla)
        'Une la tabla anterior con CPagos.
        MyBD.Execute("Select sum(-" & MNube & "CPagos.pagos) as total, " & UID & NombreTabla & "1.nombre, " & UID & NombreTabla & "1.cuit, " & UID & NombreTabla & "1.proveedor, " & UID & NombreTabla & "1.dia, " & UID & NombreTabla & "1.tipo_compr, " & UID & NombreTabla & "1.numero, max(" & UID & NombreTabla & "1.bruto) as bruto, " & UID & NombreTabla & "1.días, '' as [memo], 0 as USSRep, '' as MonedaRep, 0 as SaldoME, null as suc, null as imput into [" & UID & NombreTabla & "] from " & UID & NombreTabla & "1 left JOIN " & MNube & "CPagos ON " & UID & NombreTabla & "1.cuit=" & MNube & "CPagos.cuit and " & UID & NombreTabla & "1.dia=" & MNube & "CPagos.dia and " & UID & NombreTabla & "1.numero=" & MNube & "CPagos.numero where (left(" & MNube & "CPagos.numero,8)='Anticipo' or left(" & MNube & "CPagos.numero,8)='Ajuste  ') and sgn(" & MNube & "CPagos.pagos)<>sgn(" & UID & NombreTabla & "1.bruto) " & MiAjusteCP & " group by " & UID & NombreTabla & "1.dia, " & UID & NombreTabla & "1.numero, " & UID & NombreTabla & "1.nombre, " & UID & NombreTabla & "1.cuit, " & UID & NombreTabla & "1.proveedor, " & UID & NombreTabla & "1.tipo_compr, " & UID & NombreTabla & "1.días")
        ' Sets the placeholder zero currency fields to Null for these rows.
        MyBD.Execute("Update " & UID & NombreTabla & " set USSRep=Null, SaldoME=Null where USSRep=0")
        Barra(31 * MiAjusteBarra)
        'Concatena las dos tablas.
        MyBD.Execute("Insert into " & UID & NombreTabla & " Select " & MNube & "CCompras.bruto as total, " & UID & NombreTabla & "1.*, memo from " & UID & NombreTabla & "1 left JOIN " & MNube & "CCompras ON " & UID & NombreTabla & "1.cuit=" & MNube & "CCompras.cuit and " & UID & NombreTabla & "1.proveedor=" & MNube & "CCompras.proveedor and " & UID & NombreTabla & "1.dia=" & MNube & "CCompras.dia and " & UID & NombreTabla & "1.tipo_compr=" & MNube & "CCompras.tipo_compr and " & UID & NombreTabla & "1.numero=" & MNube & "CCompras.numero where left(" & UID & NombreTabla & "1.numero,8)<>'Anticipo' and left(" & UID & NombreTabla & "1.numero,8)<>'Ajuste  '")
        ' días is counted from the earlier of today and Controld. For example, with Controld 10
        ' days ago and dia 30 days ago, días is 20.
        MyBD.Execute("Update " & UID & NombreTabla & " set días=#" & AFechaServer(IIf(Today < Controld, Today, Controld)) & "#-dia")
        MyBD.Execute("DROP table " & UID & NombreTabla & "1")
        Barra(38 * MiAjusteBarra)
        'Coloca datos de dólar.
        MyBD.Execute("Select total, nombre, " & UID & NombreTabla & ".cuit, " & UID & NombreTabla & ".proveedor, " & UID & NombreTabla & ".dia, " & UID & NombreTabla & ".tipo_compr, " & UID & NombreTabla & ".numero, " & UID & NombreTabla & ".bruto, días, sum(" & UID & NombreTabla & ".bruto/TC) as USS, TC, " & UID & NombreTabla & ".memo into " & UID & NombreTabla & "1 from " & UID & NombreTabla & " left JOIN " & MNube & "CCompras ON " & UID & NombreTabla & ".tipo_compr=" & MNube & "CCompras.tipo_compr and " & UID & NombreTabla & ".numero=" & MNube & "CCompras.numero and " & UID & NombreTabla & ".cuit=" & MNube & "CCompras.cuit group by total, nombre, " & UID & NombreTabla & ".cuit, " & UID & NombreTabla & ".proveedor, " & UID & NombreTabla & ".dia, " & UID & NombreTabla & ".bruto, días, " & UID & NombreTabla & ".tipo_compr, " & UID & NombreTabla & ".numero, TC, " & UID & NombreTabla & ".memo")
        MyBD.Execute("DROP table " & UID & NombreTabla)
        Barra(45 * MiAjusteBarra)
        'Busca la imputación y la moneda
        MyBD.Execute("Select " & UID & NombreTabla & "1.*, Moneda as CodMoneda, sucursal as suc, imputacion as imput, cuotas into " & UID & NombreTabla & " from " & UID & NombreTabla & "1 left JOIN " & MNube & "CCompras ON " & UID & NombreTabla & "1.tipo_compr=" & MNube & "CCompras.tipo_compr and " & UID & NombreTabla & "1.numero=" & MNube & "CCompras.numero and " & UID & NombreTabla & "1.dia=" & MNube & "CCompras.dia and " & UID & NombreTabla & "1.cuit=" & MNube & "CCompras.cuit and " & UID & NombreTabla & "1.proveedor=" & MNube & "CCompras.proveedor")
        MyBD.Execute("DROP table " & UID & NombreTabla & "1")
        Barra(52 * MiAjusteBarra)
        'Busca la moneda
        MyBD.Execute("Select " & UID & NombreTabla & ".*, VMonedas.Nombre as Moneda, iif(" & UID & NombreTabla & ".CodMoneda=0,'',VMonedas.nombre+'='+Format(" & UID & NombreTabla & ".TC,'Fixed')) as MonedaRep, iif(" & UID & NombreTabla & ".CodMoneda=0,0," & UID & NombreTabla & ".USS) as USSRep, USS as SaldoME, iif(USSRep<>0,Null, bruto) as SaldoMN, iif(" & UID & NombreTabla & ".CodMoneda=0,0," & UID & NombreTabla & ".USS/cuotas) as CuotaUSS into " & UID & NombreTabla & "1 from " & UID & NombreTabla & " left JOIN VMonedas ON " & UID & NombreTabla & ".CodMoneda=VMonedas.codigo")
        ' Rows without a foreign amount get blank currency columns, so only foreign-currency
        ' documents show them.
        MyBD.Execute("Update " & UID & NombreTabla & "1 set MonedaRep='', USSRep=Null, SaldoME=Null where USSRep=0 or isnull(USSRep)")
        ' After this drop, only UID & NombreTabla & "1" remains as the finished result.
        MyBD.Execute("DROP table " & UID & NombreTabla)
        Barra(60 * MiAjusteBarra)
        MyBD.Close()
    End Sub
End Module
