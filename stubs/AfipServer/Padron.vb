' Stand-in for the tax office's taxpayer lookup (PersonaServiceA5, ws_sr_constancia_inscripcion:
' dummy, getPersona, getPersona_v2). The taxpayers are read from a tab-separated text file, one a
' line: CUIT, tipoPersona (FISICA/JURIDICA), apellido, nombre, razonSocial, direccion, localidad,
' codPostal, idProvincia, descripcionProvincia, impuestos (id:descripcion;...), actividades
' (id:descripcion;...), categoria de monotributo (empty when not a monotributista).
Imports System.Xml

Module Padron

    Private ReadOnly Personas As New Dictionary(Of String, String())

    Sub Cargar(ByVal archivo As String)
        If Not IO.File.Exists(archivo) Then Console.WriteLine("Sin padrón: " & archivo) : Return
        For Each linea As String In IO.File.ReadAllLines(archivo)
            Dim c As String() = linea.Split(ControlChars.Tab)
            If c.Length >= 13 AndAlso Not linea.StartsWith("#") Then Personas(c(0).Replace("-", "")) = c
        Next
        Console.WriteLine("Padrón: " & Personas.Count & " contribuyente(s)")
    End Sub

    Private Function Lista(ByVal texto As String, ByVal etiqueta As String, ByVal id As String, ByVal descripcion As String) As String
        Return String.Concat(texto.Split({";"c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(p) "<" & etiqueta & ">" &
            Elemento(descripcion, p.Substring(p.IndexOf(":"c) + 1)) & Elemento(id, p.Split(":"c)(0)) & "<periodo>201801</periodo></" & etiqueta & ">"))
    End Function

    Function Atender(ByVal op As XmlElement) As String
        Dim resultado As String
        Select Case op.LocalName
            Case "dummy"
                ' The dummy operation reports OK for all three servers without checking anything,
                ' where the real service reports each server's actual state.
                resultado = "<return>" & Elemento("appserver", "OK") & Elemento("authserver", "OK") & Elemento("dbserver", "OK") & "</return>"
            Case "getPersona", "getPersona_v2"
                Dim errAuth As String = Wsaa.Validar(Hijo(op, "token"), Hijo(op, "sign"), Hijo(op, "cuitRepresentada"), "ws_sr_constancia_inscripcion")
                If errAuth IsNot Nothing Then Throw New FallaSoap("soap:Server", errAuth)
                Dim p As String() = Nothing
                If Not Personas.TryGetValue(Hijo(op, "idPersona"), p) Then Throw New FallaSoap("soap:Server", "No existe persona con ese Id")
                Dim monotributo As Boolean = p(12) <> ""
                Dim actividades As String = Lista(p(11), "actividad", "idActividad", "descripcionActividad")
                Dim impuestos As String = Lista(p(10), "impuesto", "idImpuesto", "descripcionImpuesto")
                ' Every taxpayer gets a fixed estadoClave ACTIVO, mesCierre 12 and a FISCAL
                ' address here, and each tax, activity and monotributo category carries periodo
                ' 201801 with idCategoria 0, where the real service returns each taxpayer's own
                ' values.
                resultado = "<personaReturn><datosGenerales>" & If(p(2) = "", "", Elemento("apellido", p(2))) & "<domicilioFiscal>" & Elemento("codPostal", p(7)) &
                    Elemento("descripcionProvincia", p(9)) & Elemento("direccion", p(5)) & Elemento("idProvincia", Val(p(8))) & Elemento("localidad", p(6)) &
                    Elemento("tipoDomicilio", "FISCAL") & "</domicilioFiscal>" & Elemento("estadoClave", "ACTIVO") & Elemento("idPersona", p(0)) & Elemento("mesCierre", 12) &
                    If(p(3) = "", "", Elemento("nombre", p(3))) & If(p(4) = "", "", Elemento("razonSocial", p(4))) & Elemento("tipoClave", "CUIT") & Elemento("tipoPersona", p(1)) & "</datosGenerales>"
                If monotributo Then
                    resultado &= "<datosMonotributo>" & actividades & "<categoriaMonotributo>" & Elemento("descripcionCategoria", p(12)) & "<idCategoria>0</idCategoria><idImpuesto>20</idImpuesto><periodo>201801</periodo></categoriaMonotributo>" & impuestos & "</datosMonotributo>"
                Else
                    resultado &= "<datosRegimenGeneral>" & actividades & impuestos & "</datosRegimenGeneral>"
                End If
                resultado &= "<metadata>" & Elemento("fechaHora", DateTime.UtcNow.ToString("yyyy-MM-ddTHH:mm:ss.fffZ")) & Elemento("servidor", "127.0.0.1") & "</metadata></personaReturn>"
            Case Else
                Throw New FallaSoap("soap:Client", "Operación no disponible en el servicio de prueba: " & op.LocalName)
        End Select
        Return "<ns2:" & op.LocalName & "Response xmlns:ns2=""http://a5.soap.ws.server.puc.sr/"">" & resultado & "</ns2:" & op.LocalName & "Response>"
    End Function

End Module
