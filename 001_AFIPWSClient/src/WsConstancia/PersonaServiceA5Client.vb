' Client half of the taxpayer lookup contract PersonaServiceA5 (constancia de inscripción): the
' request and response wrappers of its operations, the taxpayer data they carry and the client.
Namespace WsConstancia

    ''' <summary>
    ''' A5 must equal the contract's namespace character for character, trailing slash included.
    ''' SinCalificar makes each child element unqualified, so it is written without a namespace even
    ''' though its wrapper is in A5.
    ''' </summary>
    Friend Module EspacioA5
        Friend Const A5 As String = "http://a5.soap.ws.server.puc.sr/"
        Friend Const SinCalificar As System.Xml.Schema.XmlSchemaForm = System.Xml.Schema.XmlSchemaForm.Unqualified
    End Module

    ''' <summary>
    ''' Each wrapper writes its members in Order 0 to 3: token, sign, cuitRepresentada, idPersona.
    ''' Changing an Order value changes the element order on the wire.
    ''' </summary>
    <MessageContract(WrapperName:="getPersona", WrapperNamespace:=A5, IsWrapped:=True)> Public Class getPersona
        <MessageBodyMember([Namespace]:=A5, Order:=0), XmlElement(Form:=SinCalificar)> Public token As String
        <MessageBodyMember([Namespace]:=A5, Order:=1), XmlElement(Form:=SinCalificar)> Public sign As String
        <MessageBodyMember([Namespace]:=A5, Order:=2), XmlElement(Form:=SinCalificar)> Public cuitRepresentada As Long
        <MessageBodyMember([Namespace]:=A5, Order:=3), XmlElement(Form:=SinCalificar)> Public idPersona As Long
    End Class

    <MessageContract(WrapperName:="getPersonaResponse", WrapperNamespace:=A5, IsWrapped:=True)> Public Class getPersonaResponse
        <MessageBodyMember([Namespace]:=A5, Order:=0), XmlElement(Form:=SinCalificar)> Public personaReturn As personaReturn
    End Class

    ''' <summary>
    ''' Same body as getPersona. Only the wrapper name differs, and since every Action is empty,
    ''' that element name alone tells the service which version is wanted.
    ''' </summary>
    <MessageContract(WrapperName:="getPersona_v2", WrapperNamespace:=A5, IsWrapped:=True)> Public Class getPersona_v2
        <MessageBodyMember([Namespace]:=A5, Order:=0), XmlElement(Form:=SinCalificar)> Public token As String
        <MessageBodyMember([Namespace]:=A5, Order:=1), XmlElement(Form:=SinCalificar)> Public sign As String
        <MessageBodyMember([Namespace]:=A5, Order:=2), XmlElement(Form:=SinCalificar)> Public cuitRepresentada As Long
        <MessageBodyMember([Namespace]:=A5, Order:=3), XmlElement(Form:=SinCalificar)> Public idPersona As Long
    End Class

    <MessageContract(WrapperName:="getPersona_v2Response", WrapperNamespace:=A5, IsWrapped:=True)> Public Class getPersona_v2Response
        <MessageBodyMember([Namespace]:=A5, Order:=0), XmlElement(Form:=SinCalificar)> Public personaReturn As personaReturn
    End Class

    ''' <summary>
    ''' XmlElement("idPersona") on an array writes one idPersona element per id, with no enclosing
    ''' element. For ids 20 and 27 the body gets two idPersona elements in array order.
    ''' </summary>
    <MessageContract(WrapperName:="getPersonaList", WrapperNamespace:=A5, IsWrapped:=True)> Public Class getPersonaList
        <MessageBodyMember([Namespace]:=A5, Order:=0), XmlElement(Form:=SinCalificar)> Public token As String
        <MessageBodyMember([Namespace]:=A5, Order:=1), XmlElement(Form:=SinCalificar)> Public sign As String
        <MessageBodyMember([Namespace]:=A5, Order:=2), XmlElement(Form:=SinCalificar)> Public cuitRepresentada As Long
        <MessageBodyMember([Namespace]:=A5, Order:=3), XmlElement("idPersona", Form:=SinCalificar)> Public idPersona As Long()
    End Class

    <MessageContract(WrapperName:="getPersonaListResponse", WrapperNamespace:=A5, IsWrapped:=True)> Public Class getPersonaListResponse
        <MessageBodyMember([Namespace]:=A5, Order:=0), XmlElement(Form:=SinCalificar)> Public personaListReturn As personaListReturn
    End Class

    <MessageContract(WrapperName:="getPersonaList_v2", WrapperNamespace:=A5, IsWrapped:=True)> Public Class getPersonaList_v2
        <MessageBodyMember([Namespace]:=A5, Order:=0), XmlElement(Form:=SinCalificar)> Public token As String
        <MessageBodyMember([Namespace]:=A5, Order:=1), XmlElement(Form:=SinCalificar)> Public sign As String
        <MessageBodyMember([Namespace]:=A5, Order:=2), XmlElement(Form:=SinCalificar)> Public cuitRepresentada As Long
        <MessageBodyMember([Namespace]:=A5, Order:=3), XmlElement("idPersona", Form:=SinCalificar)> Public idPersona As Long()
    End Class

    <MessageContract(WrapperName:="getPersonaList_v2Response", WrapperNamespace:=A5, IsWrapped:=True)> Public Class getPersonaList_v2Response
        <MessageBodyMember([Namespace]:=A5, Order:=0), XmlElement(Form:=SinCalificar)> Public personaListReturn As personaListReturn
    End Class

    ''' <summary>
    ''' No members, so the request body is just the empty dummy element.
    ''' </summary>
    <MessageContract(WrapperName:="dummy", WrapperNamespace:=A5, IsWrapped:=True)> Public Class dummy
    End Class

    ''' <summary>
    ''' Bracketed because Return is a keyword. Name:="return" keeps the element name lowercase on
    ''' the wire.
    ''' </summary>
    <MessageContract(WrapperName:="dummyResponse", WrapperNamespace:=A5, IsWrapped:=True)> Public Class dummyResponse
        <MessageBodyMember(Name:="return", [Namespace]:=A5, Order:=0), XmlElement(Form:=SinCalificar)> Public [return] As dummyReturn
    End Class

    ''' <summary>
    ''' These three strings are what the availability probe compares with "OK"; an absent element
    ''' reads as Nothing and fails that test.
    ''' </summary>
    <XmlType([Namespace]:=A5)> Public Class dummyReturn
        <XmlElement(Form:=SinCalificar)> Public Property appserver As String
        <XmlElement(Form:=SinCalificar)> Public Property authserver As String
        <XmlElement(Form:=SinCalificar)> Public Property dbserver As String
    End Class

    ''' <summary>
    ''' persona is read from repeated persona elements directly under the list return, with no
    ''' wrapping element.
    ''' </summary>
    <XmlType([Namespace]:=A5)> Public Class personaListReturn
        <XmlElement(Form:=SinCalificar)> Public Property metadata As metadata
        <XmlElement("persona", Form:=SinCalificar)> Public Property persona As personaReturn()
    End Class

    ''' <summary>
    ''' Data and error sections sit side by side, and each is Nothing when its element is absent. A
    ''' reply may therefore carry datosGenerales together with errorMonotributo, so callers test
    ''' each section before reading it.
    ''' </summary>
    <XmlType([Namespace]:=A5)> Public Class personaReturn
        <XmlElement(Form:=SinCalificar)> Public Property datosGenerales As datosGenerales
        <XmlElement(Form:=SinCalificar)> Public Property datosMonotributo As datosMonotributo
        <XmlElement(Form:=SinCalificar)> Public Property datosRegimenGeneral As datosRegimenGeneral
        <XmlElement(Form:=SinCalificar)> Public Property errorConstancia As errorConstancia
        <XmlElement(Form:=SinCalificar)> Public Property errorMonotributo As errorMonotributo
        <XmlElement(Form:=SinCalificar)> Public Property errorRegimenGeneral As errorRegimenGeneral
        <XmlElement(Form:=SinCalificar)> Public Property metadata As metadata
    End Class

    ''' <summary>
    ''' idPersona and mesCierre are value types, so an absent element reads as 0 rather than
    ''' Nothing.
    ''' </summary>
    <XmlType([Namespace]:=A5)> Public Class datosGenerales
        <XmlElement(Form:=SinCalificar)> Public Property apellido As String
        <XmlElement(Form:=SinCalificar)> Public Property domicilioFiscal As domicilio
        <XmlElement(Form:=SinCalificar)> Public Property estadoClave As String
        <XmlElement(Form:=SinCalificar)> Public Property idPersona As Long
        <XmlElement(Form:=SinCalificar)> Public Property mesCierre As Integer
        <XmlElement(Form:=SinCalificar)> Public Property nombre As String
        <XmlElement(Form:=SinCalificar)> Public Property razonSocial As String
        <XmlElement(Form:=SinCalificar)> Public Property tipoClave As String
        <XmlElement(Form:=SinCalificar)> Public Property tipoPersona As String
    End Class

    <XmlType([Namespace]:=A5)> Public Class domicilio
        <XmlElement(Form:=SinCalificar)> Public Property codPostal As String
        <XmlElement(Form:=SinCalificar)> Public Property datoAdicional As String
        <XmlElement(Form:=SinCalificar)> Public Property descripcionProvincia As String
        <XmlElement(Form:=SinCalificar)> Public Property direccion As String
        <XmlElement(Form:=SinCalificar)> Public Property idProvincia As Integer
        <XmlElement(Form:=SinCalificar)> Public Property localidad As String
        <XmlElement(Form:=SinCalificar)> Public Property tipoDomicilio As String
    End Class

    ''' <summary>
    ''' actividad comes from repeated actividad elements, while actividadMonotributista is a single
    ''' element of the same type; impuesto repeats the same way.
    ''' </summary>
    <XmlType([Namespace]:=A5)> Public Class datosMonotributo
        <XmlElement("actividad", Form:=SinCalificar)> Public Property actividad As actividad()
        <XmlElement(Form:=SinCalificar)> Public Property actividadMonotributista As actividad
        <XmlElement(Form:=SinCalificar)> Public Property categoriaMonotributo As categoria
        <XmlElement("impuesto", Form:=SinCalificar)> Public Property impuesto As impuesto()
    End Class

    ''' <summary>
    ''' ClientBase opens its channel from the endpoint whose contract matches the interface's
    ''' ConfigurationName. Each method builds the wrapper request, sends it and unwraps the single
    ''' body member.
    ''' </summary>
    Public Class PersonaServiceA5Client
        Inherits ClientBase(Of PersonaServiceA5)

        Public Function dummy() As dummyReturn
            ' Returns only the inner dummyReturn, so callers never see the response wrapper.
            Return Channel.dummy(New dummy).return
        End Function

        ''' <summary>
        ''' Parameters follow the wire order, token then sign, so callers that hold sign first must
        ''' swap them when calling.
        ''' </summary>
        Public Function getPersona_v2(ByVal token As String, ByVal sign As String, ByVal cuitRepresentada As Long, ByVal idPersona As Long) As personaReturn
            Return Channel.getPersona_v2(New getPersona_v2 With {.token = token, .sign = sign, .cuitRepresentada = cuitRepresentada, .idPersona = idPersona}).personaReturn
        End Function
    End Class

End Namespace
