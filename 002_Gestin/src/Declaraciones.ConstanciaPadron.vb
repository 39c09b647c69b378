Option Explicit On
Imports System.IO
Imports System.Data.SqlTypes

Partial Module Declaraciones
    Function ProcesarConstanciaATM(IdPersona As String, Optional MiDGV As DataGridView = Nothing) As DatosATM
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim DatosDevueltos As DatosATM
        Dim RetornoATM As New DatosATM
        'Si existen los archivos de Convenio Multilateral y de Ingresos Brutos, debo leerlos y extraer los datos
        If File.Exists(My.Application.Info.DirectoryPath & "\mum.txt") Then
            Dim TextoTodo As String = File.ReadAllText(My.Application.Info.DirectoryPath & "\mum.txt")
            ' InStr matches the id anywhere in the file, not only as a whole field.
            If InStr(1, TextoTodo, IdPersona) > 0 Then
                RetornoATM.InscriptoATM = True
                RetornoATM.SimplificadoATM = True
            Else
                RetornoATM.SimplificadoATM = False
                RetornoATM.InscriptoATM = True
                If File.Exists(My.Application.Info.DirectoryPath & "\ib.txt") Then
                    TextoTodo = File.ReadAllText(My.Application.Info.DirectoryPath & "\ib.txt")
                    Dim dbs As DAO.Database
                    Dim rta As DAO.Recordset
                    Dim PosiciónDesde As Integer = 1
                    Dim MuchosElementos As Integer
                    Dim PosicHasta As Integer
                    Dim MiTexto As String = ""

                    'Para guardar el número de inscripción, hay que acceder a la tabla
                    dbs = ConectarBD(MiRuta)
                    rta = dbs.OpenRecordset("Select ib from " & MNube & "CCuit where cuit='" & Replace(IdPersona, "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    If Not rta.EOF Then
                        Dim NÚmero = (rta.Fields(0).Value).ToString
                    End If
                    rta.Close()
                    dbs.Close()

                    For MuchosElementos = 1 To 20
                        PosiciónDesde = InStr(PosiciónDesde, TextoTodo, IdPersona)
                        If PosiciónDesde > 0 Then   'Cada registro comienza con la misma tecla, así que quiero saber cuál es cada registro'
                            PosicHasta = InStr(PosiciónDesde, TextoTodo, Chr(10))
                            If PosicHasta = 0 Then PosicHasta = Len(TextoTodo) + 1
                            MiTexto = MiTexto & Mid(TextoTodo, PosiciónDesde, PosicHasta - PosiciónDesde) & Chr(13) & Chr(10)
                            ' The next search starts at the line feed just found, so the same line
                            ' is not matched again. At most 20 lines are collected.
                            PosiciónDesde = PosicHasta
                        Else
                            Exit For
                        End If
                    Next
                    ' The loop leaves MuchosElementos at 1 when the first search finds nothing, so
                    ' a value above 1 means at least one line for this person was found.
                    If MuchosElementos > 1 Then
                        MiTexto = Replace(MiTexto, IdPersona & ";", "")  'Saco el CUIT con esto.
                        ' Replace removes every occurrence of the text up to and including the
                        ' first semicolon, not only its first occurrence.
                        MiTexto = Replace(MiTexto, Left(MiTexto, InStr(MiTexto, ";")), "")   'Elimino el primer renglón que ahora contiene el tipo de contribuyente (y, está vacío)'
                        'Ahora sí, tengo todo el texto de la persona. Sacando el primer renglón, me quedo sólo con los aplicables en IIBB
                        If Mid(MiTexto, 1, 2) = "CM" Then
                            RetornoATM.TipoATM = "CM"
                            MiTexto = Replace(MiTexto, "CM;", "")
                        Else
                            RetornoATM.TipoATM = "CL"
                            MiTexto = Replace(MiTexto, "IB;", "")
                        End If
                        'Antes de eliminar la categoría del renglón, la leo... y la guado en una variable: cuál la veré después
                        Dim Auxiliar = Mid(Mid(MiTexto, InStr(MiTexto, ";"), InStr(MiTexto, Chr(13) & Chr(10)) - InStr(MiTexto, ";")), 12)
                        MiTexto = Replace(MiTexto, Auxiliar, "")
                        ' From the second ";" on, position 2 holds the zero-rate flag and position
                        ' 4 the risk flag. For example, ";A;S" gives zero rate and risk, and
                        ' ";B;N" gives neither.
                        Auxiliar = Mid(Auxiliar, InStr(2, Auxiliar, ";"))
                        If Mid(Auxiliar, 2, 1) = "A" Then
                            RetornoATM.TasaCeroATM = True
                        Else
                            RetornoATM.TasaCeroATM = False
                        End If
                        If Mid(Auxiliar, 4, 1) = "S" Then
                            RetornoATM.RiesgoATM = True
                        Else
                            RetornoATM.RiesgoATM = False
                        End If
                        '*******************************************************************************************************'

                        'Así, ya estoy en condiciones de buscar los datos en la tabla de alícuotas
                        dbs = ConectarBD(My.Application.Info.DirectoryPath & "\RetIIBB.mdb")
                        ' Prepending ";" and turning each CRLF into ";" wraps every code in
                        ' semicolons, so the SQL InStr matches ";code;" only as a whole code. For
                        ' example, "11;123" + CRLF becomes ";11;123;", and code 12 does not match.
                        MiTexto = ";" & Replace(MiTexto, Chr(13) & Chr(10), ";")
                        ' The rate column depends on the zero-rate flag and is always returned as
                        ' MiAlícuota. Quotes are doubled to keep the SQL literal intact.
                        rta = dbs.OpenRecordset("Select Código, Descripción, " & IIf(RetornoATM.TasaCeroATM, "AlícuotaCero", "AlícuotaGral") & " as MiAlícuota from Alícuotas where instr('" & Replace(MiTexto, "'", "''") & "',';'+cstr(código)+';')>0", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                        If Not IsNothing(MiDGV) Then
                            LlenaDGVUnbound(rta, MiDGV)
                            ' This row exists only in the grid. It is added after the table rows
                            ' and never reaches ActividadesATM.
                            MiDGV.Rows.Add({999999, "NO RETENER MÁS a este proveedor", 0})
                        End If
                        ' A recordset that is not empty but sits at EOF is rewound, so the
                        ' activity list starts at the first row.
                        If rta.EOF AndAlso Not rta.BOF Then rta.MoveFirst()
                        Do While rta.EOF = False
                            RetornoATM.ActividadesATM = RetornoATM.ActividadesATM & (rta.Fields("Código").Value & "- " & rta.Fields("Descripción").Value & Chr(13) & Chr(10))
                            rta.MoveNext()
                        Loop
                        rta.Close()
                        dbs.Close()

                    Else
                        RetornoATM.InscriptoATM = False
                    End If
                End If
            End If
            ' The simplified regime takes precedence. Risk, zero rate and activities are only
            ' reported for registered taxpayers.
            If RetornoATM.SimplificadoATM Then
                RetornoATM.ResumenATM = RetornoATM.ResumenATM & "Inscripción: Régimen simplificado" & Chr(13) & Chr(10)
            Else
                If RetornoATM.InscriptoATM Then
                    If RetornoATM.TipoATM = "CL" Then
                        RetornoATM.ResumenATM = RetornoATM.ResumenATM & "Inscripción: Contribuyente local" & Chr(13) & Chr(10)
                    Else
                        RetornoATM.ResumenATM = RetornoATM.ResumenATM & "Inscripción: Convenio multilateral" & Chr(13) & Chr(10)
                    End If
                    If RetornoATM.RiesgoATM Then
                        RetornoATM.ResumenATM = RetornoATM.ResumenATM & "Riesgo fiscal: Si" & Chr(13) & Chr(10)
                    Else
                        RetornoATM.ResumenATM = RetornoATM.ResumenATM & "Riesgo fiscal: No" & Chr(13) & Chr(10)
                    End If
                    If RetornoATM.TasaCeroATM Then
                        RetornoATM.ResumenATM = RetornoATM.ResumenATM & "Tasa Cero: Si" & Chr(13) & Chr(10)
                    Else
                        RetornoATM.ResumenATM = RetornoATM.ResumenATM & "Tasa Cero: No" & Chr(13) & Chr(10)
                    End If
                    RetornoATM.ResumenATM = RetornoATM.ResumenATM & "Actividades: " & Chr(13) & Chr(10) & RetornoATM.ActividadesATM & Chr(13) & Chr(10)
                Else
                    RetornoATM.ResumenATM = RetornoATM.ResumenATM & "Inscripción: No inscripto" & Chr(13) & Chr(10)
                End If
            End If
            DatosDevueltos = RetornoATM
        Else
            ' Without mum.txt the summary, which every caller shows, says what is missing.
            RetornoATM.ResumenATM = "Faltan archivos para procesar la constancia (" & My.Application.Info.DirectoryPath & "\mum.txt). Actualice su EC-Gestión."
            DatosDevueltos = RetornoATM
        End If
        Return DatosDevueltos
    End Function
    ''' <summary>
    ''' Only these three numeric entities are decoded. Any other entity is left as it is.
    ''' </summary>
    ''' <summary>
    ''' Asks AFIP for the taxpayer's constancia de inscripción. The supplier and customer forms get
    ''' the name, address and categories; from the other forms the constancia is shown. A VtoCI not
    ''' yet due skips the query.
    ''' </summary>
    Public Sub ProcesarConstancia(ByVal IdPersona As String, ByVal MiForm As String, ByVal VtoCI As String)
        If IsDate(VtoCI) AndAlso CDate(VtoCI) >= Today Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim AFIPWS As New AFIPWSClient.AFIPWSClient.Servicio
        Dim Persona As New AFIPWSClient.WsConstancia.personaReturn, Motivo As String = ""
        Try
            Persona = AFIPWS.ObtenerConstancia(MiRutaS & "\ECProducción.crt", MiRutaS & "\ECPrivada.key", Val(Replace(Cuit, "-", "")), Val(Replace(IdPersona, "-", "")), MiRutaS)
        Catch ex As Exception
            ' A refusal of the service (unknown CUIT, ticket) comes as a fault: its text is shown.
            Motivo = vbCrLf & vbCrLf & ex.Message
        End Try
        If IsNothing(Persona.datosGenerales) Then
            MsgBox("No se pudo obtener la constancia de inscripción del CUIT " & IdPersona & "." & Motivo, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' One line per tax and per activity, as WSCategoríaIVA and WSCategoríaRetenciones read them.
        Dim Impuestos As String = "", Actividades As String = ""
        For Each Impuesto In If(Persona.datosRegimenGeneral?.impuesto, {}).Concat(If(Persona.datosMonotributo?.impuesto, {}))
            Impuestos &= Impuesto.descripcionImpuesto & vbCrLf
        Next
        For Each Actividad In If(Persona.datosRegimenGeneral?.actividad, {}).Concat(If(Persona.datosMonotributo?.actividad, {}))
            Actividades &= Actividad.descripcionActividad & vbCrLf
        Next
        If Impuestos = "" Then Impuestos = "NINGUNO" & vbCrLf
        Dim Nombre As String, Domicilio As String = "", Localidad As String = ""
        With Persona.datosGenerales
            Nombre = DecodificarHTML(If(.razonSocial, Trim(.apellido & " " & .nombre)))
            If Not IsNothing(.domicilioFiscal) Then Domicilio = DecodificarHTML(.domicilioFiscal.direccion) : Localidad = DecodificarHTML(.domicilioFiscal.localidad & " (" & .domicilioFiscal.codPostal & ") " & .domicilioFiscal.descripcionProvincia)
        End With
        Select Case MiForm
            Case "Proveedoresaltas"
                Proveedoresaltas.TxNombre.Text = Nombre : Proveedoresaltas.TxDomicilio.Text = Domicilio : Proveedoresaltas.TxLocalidad.Text = Localidad
                Proveedoresaltas.CbIVA.Text = WSCategoríaIVA(Impuestos, Proveedoresaltas.CbIVA.Text)
                Proveedoresaltas.Combotipoprove.Text = WSCategoríaRetenciones(Impuestos, Actividades, Proveedoresaltas.Combotipoprove.Text)
            Case "ZClientesaltas"
                ZClientesaltas.TxNombre.Text = Nombre : ZClientesaltas.TxDomicilio.Text = Domicilio : ZClientesaltas.TxLocalidad.Text = Localidad
                ZClientesaltas.Combotipoprove.Text = WSCategoríaIVA(Impuestos, ZClientesaltas.Combotipoprove.Text)
            Case Else
                MsgBox(Nombre & vbCrLf & Domicilio & vbCrLf & Localidad & vbCrLf & vbCrLf & Impuestos & vbCrLf & Actividades, MsgBoxStyle.Information, "Constancia de inscripción " & IdPersona)
        End Select
    End Sub
    Private Function DecodificarHTML(Texto As String) As String
        Texto = Replace(Texto, "&#209;", "Ñ")
        Texto = Replace(Texto, "&#186;", "º")
        Texto = Replace(Texto, "&#191;", "¿")
        Return Texto
    End Function
    ''' <summary>
    ''' Every marker includes CRLF, so it matches only a whole line. "IVA" + CRLF does not match
    ''' "IVA EXENTO". If no marker matches and the result is not empty, the padrón value is kept.
    ''' </summary>
    Private Function WSCategoríaIVA(ResultadoWS As String, DatoPadrón As String) As String
        'Atención: resultado del web service, ó el resultado entregado por quien llame a la función cuando se requera ahorro de tiempo. En caso de buscar por nro de cuit, desde la vista del padron, el sistema busca cuando se ingresó el cuit y lo manda como nueva llamada pasándole los datos en esta función'
        'De esta función sólo sale la categoría de iva si se consulta varias personas. Si se pide una persona, el sistema de consulta devuelve más datos y no tiene sentido guardar tanto'
        Dim DatoDevuelto As String

        DatoDevuelto = DatoPadrón
        If InStr(ResultadoWS, "IVA" & Chr(13) & Chr(10)) Then
            DatoDevuelto = "RI- Responsable inscripto en Iva"
        ElseIf InStr(ResultadoWS, "IVA EXENTO" & Chr(13) & Chr(10)) Then
            DatoDevuelto = "EX- Responsable exento de Iva"
        ElseIf InStr(ResultadoWS, "MONOTRIBUTO" & Chr(13) & Chr(10)) Then
            DatoDevuelto = "RS- Responsable simplificado"
        ElseIf InStr(ResultadoWS, "NINGUNO" & Chr(13) & Chr(10)) Or InStr(ResultadoWS, "No es CUIT" & Chr(13) & Chr(10)) Or InStr(ResultadoWS, "REGIMENES DE INFORMACIÓN" & Chr(13) & Chr(10)) Then
            Dim ElPad As String = Left(DatoPadrón, 2)
            ' A padrón value of CF or empty is kept as final consumer. Any other value becomes not
            ' categorized.
            If ElPad = "CF" OrElse ElPad = "" Then
                DatoDevuelto = "CF- Consumidor final"
            Else
                DatoDevuelto = "NC- Sujeto No Categorizado"
            End If
        ElseIf ResultadoWS = "" Then 'Atención: este sería el caso de quien llama la función mediante el uso del MiDGV'
            DatoDevuelto = "NC- Sujeto No Categorizado"
        End If
        WSCategoríaIVA = DatoDevuelto
    End Function
    ''' <summary>
    ''' If the web-service result does not support a stored A, B or C category, that category is
    ''' switched to 5. Any other padrón value is kept.
    ''' </summary>
    Private Function WSCategoríaRetenciones(ResultadoWSI As String, ResultadoWSA As String, DatoPadrón As String) As String
        'Atención: resultado del web service, ó el resultado entregado por quien llame a la función cuando se requera ahorro de tiempo. En caso de buscar por nro de cuit, desde la vista del padron, el sistema busca cuando se ingresó el cuit y lo manda como nueva llamada pasándole los datos en esta función'
        Dim DatoDevuelto As String
        DatoDevuelto = DatoPadrón
        'Primero, veo el impuesto. En base a eso, sigo. Existen cuatro casos que considero (y, dentro de cada impuesto, tres chances)
        If InStr(ResultadoWSI, "MONOTRIBUTO" & Chr(13) & Chr(10)) Then
            If InStr(ResultadoWSA, "SERVICIO") Then
                DatoDevuelto = "A- R.2616 Monotributistas (servicios)"
            Else
                DatoDevuelto = "B- R.2616 Monotributistas (bienes)"
            End If
        ElseIf InStr(ResultadoWSI, "No es CUIT" & Chr(13) & Chr(10)) Or (InStr(ResultadoWSI, "NINGUNO")) Then
            DatoDevuelto = "C- R.2616 No inscripto IVA ni Ganancias"
        ElseIf Left(DatoPadrón, 1) = "A" Or Left(DatoPadrón, 1) = "B" Or Left(DatoPadrón, 1) = "C" Then
            DatoDevuelto = "5- R.830 Compras de bienes"
        End If
        WSCategoríaRetenciones = DatoDevuelto
    End Function
End Module
