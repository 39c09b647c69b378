' Stand-in pages of the tax office's site (login with the fiscal key, "Comprobantes en línea", "Mis Comprobantes") and of
' the banks' logins, with the elements the program finds by name, id, text or onclick; the downloads are built from the
' COMPROBANTE lines of the data file in the formats the program's imports read. Also the Banco Nación's page of rates.
Imports System.IO
Imports System.IO.Compression
Imports System.Text

Module Paginas
    Private ReadOnly AR As New Globalization.CultureInfo("es-AR")
    ''' <summary>Home-banking logins: host, path, ids of the fields in the order of the keys, id of the button.</summary>
    Private ReadOnly Bancos As String()() = {
        New String() {"empresas.supervielle.com.ar", "/obe/login", "identification,password", "btn_ingresar"},
        New String() {"personas.supervielle.com.ar", "/LoginNuevo.aspx", "ctl00_MainHolder_LoginDocNumber,ctl00_MainHolder_LoginUser,ctl00_MainHolder_LoginPassword", "ctl00_MainHolder_button"},
        New String() {"www.multipay.com.ar", "/acceso", "empresaNumDoc,username,passwd", "ingresar"},
        New String() {"zebra.creditomagico.com.ar", "/zebra-webui/seguridad/login", "username,password", "ingresar"}}

    Private Function Fila(Clave As String, Optional Valor As String = Nothing) As String()
        Return Datos.FirstOrDefault(Function(d) d(0) = Clave AndAlso (Valor Is Nothing OrElse d(1) = Valor))
    End Function

    Private Function Val(P As Dictionary(Of String, String), Nombre As String) As String
        Return If(P.ContainsKey(Nombre), P(Nombre), "")
    End Function

    Friend Function Responder(Host As String, Ruta As String, P As Dictionary(Of String, String), Cookie As String) As Respuesta
        If Host = "auth.afip.gob.ar" Then Return Afip(Ruta, P, Cookie)
        If Host = "www.bna.com.ar" AndAlso Ruta = "/Personas" Then Return Bna()
        If Host = "www.multipay.com.ar" AndAlso Ruta = "/" Then Return Html("Multipay", "<iframe src=""/acceso"" width=""600"" height=""400""></iframe>")
        Dim B = Bancos.FirstOrDefault(Function(x) x(0) = Host AndAlso x(1) = Ruta)
        If B Is Nothing Then Return New Respuesta With {.Estado = "404 Not Found", .Cuerpo = Encoding.UTF8.GetBytes("No encontrado")}
        Dim Campos = B(2).Split(","c), Claves = Fila("BANCO", Host), Aviso = ""
        If P.Count > 0 Then
            If Claves IsNot Nothing AndAlso Enumerable.Range(0, Campos.Length).All(Function(i) Val(P, Campos(i)) = Claves(2 + i)) Then
                Console.WriteLine("BANCO " & Host & " ingreso " & Claves(2))
                Return Html("Home banking", "<h1>Bienvenido</h1><p>Cuentas de " & Claves(2) & "</p>")
            End If
            Aviso = "<p>Datos incorrectos.</p>"
        End If
        ' Multipay asks the password after "Siguiente", on the same page.
        Dim F = Aviso & "<form method=""post"" action=""" & Ruta & """>"
        For i = 0 To Campos.Length - 1
            If Host = "www.multipay.com.ar" AndAlso i = Campos.Length - 1 Then F &= "<button type=""button"" onclick=""document.getElementById('paso2').style.display='block'"">Siguiente</button><div id=""paso2"" style=""display:none"">"
            F &= "<p><input id=""" & Campos(i) & """ name=""" & Campos(i) & """" & If(Campos(i).ToLower.Contains("pass"), " type=""password""", "") & "></p>"
        Next
        Return Html("Home banking", F & "<button type=""submit"" id=""" & B(3) & """>Ingresar</button>" & If(Host = "www.multipay.com.ar", "</div>", "") & "</form>")
    End Function

    ''' <summary>The bank's page of rates: the dollar's row (DOLAR line: buying, selling) laid out as the program reads it.</summary>
    Private Function Bna() As Respuesta
        Dim Sangria = New String(" "c, 28)
        ' Only the dollar's row is built, whereas the bank's real page of rates also lists other
        ' currencies, such as the euro.
        Return Html("Cotizaciones", "<table><tr>" & vbCrLf & Sangria & "<td class=""tit"">Dolar U.S.A</td>" & vbCrLf & String.Concat(Fila("DOLAR").Skip(1).Select(
                    Function(v) Sangria & "<td>" & Double.Parse(v, Globalization.CultureInfo.InvariantCulture).ToString("F2", AR) & "</td>" & vbCrLf)) & " </tr>" & vbCrLf & "</table>")
    End Function

    Private Function Afip(Ruta As String, P As Dictionary(Of String, String), Cookie As String) As Respuesta
        Dim C = Fila("AFIP") ' AFIP;CUIT;clave fiscal;nombre
        If Ruta = "/contribuyente_/login.xhtml" Then
            Dim Aviso = ""
            If P.ContainsKey("F1:password") Then
                If Val(P, "F1:username") = C(1) AndAlso Val(P, "F1:password") = C(2) Then
                    Console.WriteLine("AFIP ingreso " & C(1) & " " & Val(P, "system"))
                    Return Redirige("/" & If(Val(P, "system") = "", "portal", Val(P, "system")) & "/", "sesion=" & C(1))
                End If
                Aviso = "<p>Número de CUIT/CUIL o contraseña incorrectos.</p>"
            End If
            Dim Q = If(Val(P, "system") = "", "", "?action=SYSTEM&amp;system=" & Val(P, "system"))
            Return Html("AFIP - Acceso", Aviso & "<form method=""post"" action=""login.xhtml" & Q & """><p>CUIT/CUIL <input id=""F1:username"" name=""F1:username""></p>" &
                        "<input type=""button"" name=""F1:btnSiguiente"" value=""Siguiente"" onclick=""document.getElementById('paso2').style.display='block'"">" &
                        "<div id=""paso2"" style=""display:none""><p>Clave <input type=""password"" id=""F1:password"" name=""F1:password""></p>" &
                        "<input type=""submit"" name=""F1:btnIngresar"" value=""Ingresar""></div></form>")
        End If
        If Not Cookie.Contains("sesion=" & C(1)) Then Return Redirige("/contribuyente_/login.xhtml")
        Dim Lista As List(Of String())
        Select Case Ruta
            Case "/portal/"
                Return Html("AFIP - Servicios", "<h1>Servicios habilitados</h1><p>" & C(3) & " - CUIT " & C(1) & "</p>")
            Case "/rcel/"
                ' The program picks the company by the onclick holding its index (0 to 5): no other digit may stand there.
                Dim E = ""
                For Each D In Datos.Where(Function(x) x(0) = "EMPRESA").Select(Function(x, i) New With {.Nombre = x(1), .Indice = i})
                    E &= "<p><input type=""button"" value=""" & D.Nombre & """ onclick=""location='menu?e=" & D.Indice & "'""></p>"
                Next
                Return Html("Comprobantes en línea", "<h1>Empresa a representar</h1>" & E)
            Case "/rcel/menu"
                Console.WriteLine("RCEL empresa " & Datos.Where(Function(x) x(0) = "EMPRESA")(CInt(Val(P, "e")))(1))
                Return Html("Comprobantes en línea", "<h1>Menú principal</h1><p><button id=""btn_gen_cmp"" onclick=""location='generar'"">Generar comprobantes</button>" &
                            "<button id=""btn_consultas"" onclick=""location='consultas'"">Consultas</button></p>")
            Case "/rcel/generar"
                ' The list offers the points of sale of the issued vouchers; the point chosen comes back in the address.
                If Val(P, "puntodeventa") <> "" Then Console.WriteLine("RCEL punto de venta " & Val(P, "puntodeventa"))
                Dim O = "<option value="""">Seleccionar...</option>"
                For Each Punto In Datos.Where(Function(x) x(0) = "COMPROBANTE" AndAlso x(1) = "E").Select(Function(x) N(x(4), 4)).Distinct()
                    O &= "<option value=""" & Punto & """" & If(Punto = Val(P, "puntodeventa"), " selected", "") & ">" & Punto & "</option>"
                Next
                Return Html("Comprobantes en línea", "<h1>Generar comprobantes</h1><p>Punto de venta <select id=""puntodeventa"" onchange=""location='generar?puntodeventa='+this.value"">" & O & "</select></p>")
            Case "/rcel/consultas"
                Return Html("Comprobantes en línea", "<form id=""f"" action=""resultado""><p>Desde <input id=""fed"" name=""fed""> Hasta <input id=""feh"" name=""feh""></p>" &
                            "<p>Punto de venta <input id=""puntodeventa"" name=""puntodeventa""></p><input type=""button"" value=""Buscar"" onclick=""validarCampos();""></form>" &
                            "<script>function validarCampos() { document.getElementById('f').submit(); }</script>")
            Case "/rcel/resultado"
                Lista = Elegidos("E", Val(P, "fed"), Val(P, "feh"), Val(P, "puntodeventa"))
                Return Html("Comprobantes en línea", "<p>" & Lista.Count & " comprobantes encontrados.</p><input type=""button"" value=""Exportar"" onclick=""location='exportarListaComprobantes.do?t=z&amp;fed=" &
                            Uri.EscapeDataString(Val(P, "fed")) & "&amp;feh=" & Uri.EscapeDataString(Val(P, "feh")) & "&amp;puntodeventa=" & Uri.EscapeDataString(Val(P, "puntodeventa")) & "'"">")
            Case "/rcel/exportarListaComprobantes.do"
                Lista = Elegidos("E", Val(P, "fed"), Val(P, "feh"), Val(P, "puntodeventa"))
                If Lista.Count = 0 Then Return Html("Comprobantes en línea", "<p>No se ha podido generar el archivo de Duplicados: no hay comprobantes en el período.</p>")
                Dim Cabecera As New StringBuilder, Detalle As New StringBuilder
                For Each D In Lista
                    ' Header line of 291 characters (three-digit type); amounts in cents, 15 digits.
                    Dim F = Date.Parse(D(2), Globalization.CultureInfo.InvariantCulture).ToString("yyyyMMdd"), Num = N(D(4), 4) & N(D(5), 8)
                    Dim Doc = If(D(6).Length = 11, "80", "96") & D(6).PadLeft(11, "0"c)
                    Cabecera.Append("1" & F & N(D(3), 3) & " " & Num & N(D(5), 8) & "000" & Doc & D(7).PadRight(30).Substring(0, 30) & N(D(15), 15, 2) & N(D(11), 15, 2) & N(D(10), 15, 2) &
                                    N(D(14), 15, 2) & N(0, 15) & N(D(12), 15, 2) & N(0, 15) & N(0, 15) & N(D(13), 15, 2) & N(0, 32) & D(8) & N(D(9), 10, 6) & "1 " & D(16).PadRight(14) &
                                    Date.Parse(D(17), Globalization.CultureInfo.InvariantCulture).ToString("yyyyMMdd") & N(0, 8) & vbCrLf)
                    ' One item per voucher: quantity 1, unit price the net, amount the total, rate VAT over net.
                    Dim Tasa = If(CDbl(D(10)) = 0, 0, Math.Round(CDbl(D(14)) / CDbl(D(10)) * 100, 2))
                    Detalle.Append(N(D(3), 3) & " " & F & Num & N(D(5), 8) & N(1, 12, 5) & "07" & N(D(10), 16, 3) & N(0, 36) & N(D(15), 10, 2) & " " & N(Tasa, 4, 2) & "G " & D(18) & vbCrLf)
                Next
                Dim Periodo = Date.Parse(Val(P, "fed"), AR).ToString("yyyyMM")
                Cabecera.Append("2" & Periodo & Space(13) & N(Lista.Count, 8) & Space(17) & C(1) & vbCrLf)
                Return Archivo("RESULTADOS_BUSQUEDA.zip", Zip({"CABECERA.txt", "DETALLE.txt"}, {Cabecera.ToString, Detalle.ToString}, Encoding.GetEncoding("iso-8859-1")))
            Case "/mcmp/"
                Return Html("Mis Comprobantes", "<p>Tené en cuenta que desde este servicio solamente podrás consultar los comprobantes electrónicos.</p><div><span>" & C(3) & " - CUIT " & Cuit(C(1)) & "</span></div>" &
                            "<p><a href=""consulta?t=R"">Comprobantes Recibidos</a></p><p><a href=""consulta?t=E"">Comprobantes Emitidos</a></p>")
            Case "/mcmp/consulta"
                Return Html("Mis Comprobantes", "<form action=""resultado""><input type=""hidden"" name=""t"" value=""" & Val(P, "t") & """><p>Fecha <input id=""fechaEmision"" name=""fechaEmision"" size=""30""></p>" &
                            "<p>Punto de venta <input id=""puntoVentaToken-tokenfield"" name=""pv""></p><button type=""submit"" id=""buscarComprobantes"">Buscar</button></form>")
            Case "/mcmp/resultado", "/mcmp/exportar"
                Dim Fechas = (Val(P, "fechaEmision") & " - ").Split({" - "}, StringSplitOptions.None)
                Lista = Elegidos(Val(P, "t"), Fechas(0), Fechas(1), Val(P, "pv"))
                If Ruta = "/mcmp/resultado" Then Return Html("Mis Comprobantes", "<p>" & Lista.Count & " comprobantes.</p><a href=""exportar?t=" & Val(P, "t") & "&amp;fechaEmision=" &
                                                               Uri.EscapeDataString(Val(P, "fechaEmision")) & "&amp;pv=" & Uri.EscapeDataString(Val(P, "pv")) & """ title=""Exportar como CSV"">CSV</a>")
                Dim Quien = If(Val(P, "t") = "E", "Receptor", "Emisor")
                Dim Csv As New StringBuilder("Fecha;Tipo;Punto de Venta;Número Desde;Número Hasta;Cód. Autorización;Tipo Doc. " & Quien & ";Nro. Doc. " & Quien & ";Denominación " & Quien &
                                             ";Tipo Cambio;Moneda;Imp. Neto Gravado;Imp. Neto No Gravado;Imp. Op. Exentas;Otros Tributos;IVA;Imp. Total" & vbCrLf)
                For Each D In Lista
                    Csv.Append(String.Join(";", D(2), D(3) & " - Comprobante", D(4), D(5), D(5), D(16), If(D(6).Length = 11, "80", "96"), D(6), D(7), Importe(D(9)),
                                           D(8), Importe(D(10)), Importe(D(11)), Importe(D(12)), Importe(D(13)), Importe(D(14)), Importe(D(15))) & vbCrLf)
                Next
                Dim Nombre = "comprobantes_consulta_csv_" & If(Val(P, "t") = "E", "emitidos", "recibidos") & "_" & C(1) & "_" & Date.Parse(Fechas(0), AR).ToString("yyyyMMdd")
                Return Archivo(Nombre & ".zip", Zip({Nombre & " (montos expresados en pesos).csv"}, {Csv.ToString}, New UTF8Encoding(False)))
        End Select
        Return New Respuesta With {.Estado = "404 Not Found", .Cuerpo = Encoding.UTF8.GetBytes("No encontrado")}
    End Function

    ''' <summary>COMPROBANTE lines of a class (E issued, R received) dated between two dd/mm/yyyy dates, of a point of sale if given.</summary>
    Private Function Elegidos(Clase As String, Desde As String, Hasta As String, Pv As String) As List(Of String())
        Dim D0 = Date.Parse(Desde.Trim, AR), D1 = Date.Parse(Hasta.Trim, AR)
        Return Datos.Where(Function(d) d(0) = "COMPROBANTE" AndAlso d(1) = Clase AndAlso Date.Parse(d(2), Globalization.CultureInfo.InvariantCulture) >= D0 AndAlso
                               Date.Parse(d(2), Globalization.CultureInfo.InvariantCulture) <= D1 AndAlso (Pv.Trim = "" OrElse CInt(Pv) = CInt(d(4)))).ToList
    End Function

    ''' <summary>A number as digits only, zero-padded to Ancho, with Decimales implied decimals.</summary>
    Private Function N(Valor As Object, Ancho As Integer, Optional Decimales As Integer = 0) As String
        Return Math.Round(Double.Parse(CStr(Valor), Globalization.CultureInfo.InvariantCulture) * 10 ^ Decimales).ToString("0").PadLeft(Ancho, "0"c)
    End Function

    Private Function Importe(Valor As String) As String
        Return Double.Parse(Valor, Globalization.CultureInfo.InvariantCulture).ToString("0.00", AR)
    End Function

    Private Function Cuit(C As String) As String
        Return C.Substring(0, 2) & "-" & C.Substring(2, 8) & "-" & C.Substring(10)
    End Function

    Private Function Zip(Nombres As String(), Textos As String(), Codif As Encoding) As Byte()
        Using M As New MemoryStream
            Using Z As New ZipArchive(M, ZipArchiveMode.Create)
                For i = 0 To Nombres.Length - 1
                    Using W As New StreamWriter(Z.CreateEntry(Nombres(i)).Open(), Codif)
                        W.Write(Textos(i))
                    End Using
                Next
            End Using
            Return M.ToArray()
        End Using
    End Function
End Module
