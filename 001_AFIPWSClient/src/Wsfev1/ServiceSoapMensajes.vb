' Message contracts of the electronic invoice service (WSFEv1): one request and one response
' wrapper per operation of ServiceSoap, each carrying its body in the FEV1 namespace.
Namespace Wsfev1

    ''' <summary>
    ''' Members of a Friend module can be used unqualified within this namespace, which is how every
    ''' attribute below can write FEV1 without a prefix. Keeping the module Friend keeps the
    ''' constant out of the assembly's public surface.
    ''' </summary>
    Friend Module EspacioFEV1
        ''' <summary>
        ''' Every body element and data member in these contracts is placed in this XML namespace,
        ''' so changing the string changes every message at once. Reply elements in any other
        ''' namespace are not matched to these members.
        ''' </summary>
        Friend Const FEV1 As String = "http://ar.gov.afip.dif.FEV1/"
    End Module

    ''' <summary>
    ''' With IsWrapped set to False, WCF adds no wrapper element of its own. The single body member
    ''' is written directly as the child of the SOAP body, so the Name given on it becomes the
    ''' operation element. Every operation below uses the same pair of classes: a message contract
    ''' that holds Body, and a data contract whose members become that element's children.
    ''' </summary>
    <MessageContract(IsWrapped:=False)> Public Class FECAESolicitarRequest
        ''' <summary>
        ''' The element name must equal the operation name exactly, FECAESolicitar here. A body
        ''' element whose name or namespace differs is not recognized as this operation's body.
        ''' </summary>
        <MessageBodyMember(Name:="FECAESolicitar", [Namespace]:=FEV1, Order:=0)> Public Body As FECAESolicitarRequestBody
    End Class

    ''' <summary>
    ''' DataContractSerializer writes members in ascending Order, so Auth is written before
    ''' FeCAEReq. With EmitDefaultValue off, an Auth or FeCAEReq that is Nothing is left out of the
    ''' message entirely rather than sent as a nil element.
    ''' </summary>
    <DataContract([Namespace]:=FEV1)> Public Class FECAESolicitarRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public FeCAEReq As FECAERequest
    End Class

    ''' <summary>
    ''' Replies mirror requests. The body element is the operation name plus Response, and its one
    ''' member is the operation name plus Result.
    ''' </summary>
    <MessageContract(IsWrapped:=False)> Public Class FECAESolicitarResponse
        <MessageBodyMember(Name:="FECAESolicitarResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FECAESolicitarResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECAESolicitarResponseBody
        ''' <summary>
        ''' The result member is not marked IsRequired. A reply whose body lacks the
        ''' FECAESolicitarResult element therefore deserializes with this field left as Nothing, and
        ''' callers must check it before reading its contents.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FECAESolicitarResult As FECAEResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECompTotXRequestRequest
        ''' <summary>
        ''' The class name repeats Request because the operation itself is named FECompTotXRequest.
        ''' The wire name comes from this attribute's Name and not from the class name, so renaming
        ''' the class leaves the message unchanged.
        ''' </summary>
        <MessageBodyMember(Name:="FECompTotXRequest", [Namespace]:=FEV1, Order:=0)> Public Body As FECompTotXRequestRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECompTotXRequestRequestBody
        ''' <summary>
        ''' Like the parameter-table queries further down, this body carries only the credentials.
        ''' They are sent with each call, and nothing in these classes keeps them between calls.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECompTotXRequestResponse
        <MessageBodyMember(Name:="FECompTotXRequestResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FECompTotXRequestResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECompTotXRequestResponseBody
        ''' <summary>
        ''' The result type FERegXReqResponse does not echo the operation's name, so take each
        ''' reply's type from its Result member rather than from naming patterns.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FECompTotXRequestResult As FERegXReqResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEDummyRequest
        <MessageBodyMember(Name:="FEDummy", [Namespace]:=FEV1, Order:=0)> Public Body As FEDummyRequestBody
    End Class

    ''' <summary>
    ''' With no members, the request is an empty FEDummy element. FEDummy is the only operation here
    ''' whose body sends no Auth.
    ''' </summary>
    <DataContract([Namespace]:=FEV1)> Public Class FEDummyRequestBody
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEDummyResponse
        <MessageBodyMember(Name:="FEDummyResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FEDummyResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEDummyResponseBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FEDummyResult As DummyResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECompUltimoAutorizadoRequest
        <MessageBodyMember(Name:="FECompUltimoAutorizado", [Namespace]:=FEV1, Order:=0)> Public Body As FECompUltimoAutorizadoRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECompUltimoAutorizadoRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
        ''' <summary>
        ''' PtoVta and CbteTipo lack EmitDefaultValue:=False, so as value types they are always
        ''' written. An unassigned PtoVta, for example, goes out as a PtoVta element holding 0
        ''' rather than being omitted.
        ''' </summary>
        <DataMember(Order:=1)> Public PtoVta As Integer
        <DataMember(Order:=2)> Public CbteTipo As Integer
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECompUltimoAutorizadoResponse
        <MessageBodyMember(Name:="FECompUltimoAutorizadoResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FECompUltimoAutorizadoResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECompUltimoAutorizadoResponseBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FECompUltimoAutorizadoResult As FERecuperaLastCbteResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECompConsultarRequest
        <MessageBodyMember(Name:="FECompConsultar", [Namespace]:=FEV1, Order:=0)> Public Body As FECompConsultarRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECompConsultarRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
        ''' <summary>
        ''' A FeCompConsReq of Nothing is omitted, leaving a body that holds only Auth.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public FeCompConsReq As FECompConsultaReq
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECompConsultarResponse
        <MessageBodyMember(Name:="FECompConsultarResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FECompConsultarResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECompConsultarResponseBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FECompConsultarResult As FECompConsultaResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECAEARegInformativoRequest
        <MessageBodyMember(Name:="FECAEARegInformativo", [Namespace]:=FEV1, Order:=0)> Public Body As FECAEARegInformativoRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECAEARegInformativoRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
        ''' <summary>
        ''' The member is typed FECAEARequest, while its element name FeCAEARegInfReq comes from the
        ''' member name, because the DataMember sets no Name.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public FeCAEARegInfReq As FECAEARequest
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECAEARegInformativoResponse
        <MessageBodyMember(Name:="FECAEARegInformativoResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FECAEARegInformativoResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECAEARegInformativoResponseBody
        ''' <summary>
        ''' FECAEARegInformativo answers with FECAEAResponse, a different type from the
        ''' FECAEAGetResponse that the CAEA request and query below return.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FECAEARegInformativoResult As FECAEAResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECAEASolicitarRequest
        <MessageBodyMember(Name:="FECAEASolicitar", [Namespace]:=FEV1, Order:=0)> Public Body As FECAEASolicitarRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECAEASolicitarRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
        ''' <summary>
        ''' Periodo is an Integer and Orden a Short, so Orden accepts only -32768 to 32767. Both are
        ''' written even when zero.
        ''' </summary>
        <DataMember(Order:=1)> Public Periodo As Integer
        <DataMember(Order:=2)> Public Orden As Short
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECAEASolicitarResponse
        <MessageBodyMember(Name:="FECAEASolicitarResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FECAEASolicitarResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECAEASolicitarResponseBody
        ''' <summary>
        ''' FECAEASolicitar and FECAEAConsultar both return FECAEAGetResponse, so one handler can
        ''' read either reply, and only the Result member's name differs.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FECAEASolicitarResult As FECAEAGetResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECAEASinMovimientoConsultarRequest
        <MessageBodyMember(Name:="FECAEASinMovimientoConsultar", [Namespace]:=FEV1, Order:=0)> Public Body As FECAEASinMovimientoConsultarRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECAEASinMovimientoConsultarRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
        ''' <summary>
        ''' Here CAEA is Order 1 and PtoVta Order 2, the reverse of
        ''' FECAEASinMovimientoInformarRequestBody below. The two bodies are not interchangeable,
        ''' and members copied between them must keep each body's own Order.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public CAEA As String
        <DataMember(Order:=2)> Public PtoVta As Integer
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECAEASinMovimientoConsultarResponse
        <MessageBodyMember(Name:="FECAEASinMovimientoConsultarResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FECAEASinMovimientoConsultarResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECAEASinMovimientoConsultarResponseBody
        ''' <summary>
        ''' The query and the report of a period without movement return different types,
        ''' FECAEASinMovConsResponse here and FECAEASinMovResponse below.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FECAEASinMovimientoConsultarResult As FECAEASinMovConsResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECAEASinMovimientoInformarRequest
        <MessageBodyMember(Name:="FECAEASinMovimientoInformar", [Namespace]:=FEV1, Order:=0)> Public Body As FECAEASinMovimientoInformarRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECAEASinMovimientoInformarRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
        ''' <summary>
        ''' PtoVta comes first here and is always written, while a CAEA of Nothing is dropped from
        ''' the message.
        ''' </summary>
        <DataMember(Order:=1)> Public PtoVta As Integer
        <DataMember(EmitDefaultValue:=False, Order:=2)> Public CAEA As String
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECAEASinMovimientoInformarResponse
        <MessageBodyMember(Name:="FECAEASinMovimientoInformarResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FECAEASinMovimientoInformarResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECAEASinMovimientoInformarResponseBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FECAEASinMovimientoInformarResult As FECAEASinMovResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECAEAConsultarRequest
        <MessageBodyMember(Name:="FECAEAConsultar", [Namespace]:=FEV1, Order:=0)> Public Body As FECAEAConsultarRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECAEAConsultarRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
        ''' <summary>
        ''' The shape and Order match FECAEASolicitarRequestBody: Periodo, then Orden, both always
        ''' emitted.
        ''' </summary>
        <DataMember(Order:=1)> Public Periodo As Integer
        <DataMember(Order:=2)> Public Orden As Short
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FECAEAConsultarResponse
        <MessageBodyMember(Name:="FECAEAConsultarResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FECAEAConsultarResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FECAEAConsultarResponseBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FECAEAConsultarResult As FECAEAGetResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetCotizacionRequest
        <MessageBodyMember(Name:="FEParamGetCotizacion", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetCotizacionRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetCotizacionRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
        ''' <summary>
        ''' MonId is sent exactly as given, with no trimming or case change. A MonId of Nothing
        ''' drops the element, so the request carries only Auth.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=1)> Public MonId As String
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetCotizacionResponse
        <MessageBodyMember(Name:="FEParamGetCotizacionResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetCotizacionResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetCotizacionResponseBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FEParamGetCotizacionResult As FECotizacionResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposTributosRequest
        <MessageBodyMember(Name:="FEParamGetTiposTributos", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposTributosRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposTributosRequestBody
        ''' <summary>
        ''' From here to the end of the file, every parameter-table request carries only Auth. Each
        ''' one returns its own reply type, so no common result type is shared between them.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposTributosResponse
        <MessageBodyMember(Name:="FEParamGetTiposTributosResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposTributosResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposTributosResponseBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FEParamGetTiposTributosResult As FETributoResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposMonedasRequest
        <MessageBodyMember(Name:="FEParamGetTiposMonedas", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposMonedasRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposMonedasRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposMonedasResponse
        <MessageBodyMember(Name:="FEParamGetTiposMonedasResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposMonedasResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposMonedasResponseBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FEParamGetTiposMonedasResult As MonedaResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposIvaRequest
        <MessageBodyMember(Name:="FEParamGetTiposIva", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposIvaRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposIvaRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposIvaResponse
        <MessageBodyMember(Name:="FEParamGetTiposIvaResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposIvaResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposIvaResponseBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FEParamGetTiposIvaResult As IvaTipoResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposOpcionalRequest
        <MessageBodyMember(Name:="FEParamGetTiposOpcional", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposOpcionalRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposOpcionalRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposOpcionalResponse
        <MessageBodyMember(Name:="FEParamGetTiposOpcionalResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposOpcionalResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposOpcionalResponseBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FEParamGetTiposOpcionalResult As OpcionalTipoResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposConceptoRequest
        <MessageBodyMember(Name:="FEParamGetTiposConcepto", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposConceptoRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposConceptoRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposConceptoResponse
        <MessageBodyMember(Name:="FEParamGetTiposConceptoResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposConceptoResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposConceptoResponseBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FEParamGetTiposConceptoResult As ConceptoTipoResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetPtosVentaRequest
        <MessageBodyMember(Name:="FEParamGetPtosVenta", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetPtosVentaRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetPtosVentaRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetPtosVentaResponse
        <MessageBodyMember(Name:="FEParamGetPtosVentaResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetPtosVentaResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetPtosVentaResponseBody
        ''' <summary>
        ''' The reply type FEPtoVentaResponse does not follow the operation's plural name. Its
        ''' ResultGet holds PtoVenta records.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FEParamGetPtosVentaResult As FEPtoVentaResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposCbteRequest
        <MessageBodyMember(Name:="FEParamGetTiposCbte", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposCbteRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposCbteRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposCbteResponse
        <MessageBodyMember(Name:="FEParamGetTiposCbteResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposCbteResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposCbteResponseBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FEParamGetTiposCbteResult As CbteTipoResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposDocRequest
        <MessageBodyMember(Name:="FEParamGetTiposDoc", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposDocRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposDocRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposDocResponse
        <MessageBodyMember(Name:="FEParamGetTiposDocResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposDocResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposDocResponseBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FEParamGetTiposDocResult As DocTipoResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposPaisesRequest
        <MessageBodyMember(Name:="FEParamGetTiposPaises", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposPaisesRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposPaisesRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetTiposPaisesResponse
        <MessageBodyMember(Name:="FEParamGetTiposPaisesResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetTiposPaisesResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetTiposPaisesResponseBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FEParamGetTiposPaisesResult As FEPaisResponse
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetActividadesRequest
        <MessageBodyMember(Name:="FEParamGetActividades", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetActividadesRequestBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetActividadesRequestBody
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public Auth As FEAuthRequest
    End Class

    <MessageContract(IsWrapped:=False)> Public Class FEParamGetActividadesResponse
        <MessageBodyMember(Name:="FEParamGetActividadesResponse", [Namespace]:=FEV1, Order:=0)> Public Body As FEParamGetActividadesResponseBody
    End Class

    <DataContract([Namespace]:=FEV1)> Public Class FEParamGetActividadesResponseBody
        ''' <summary>
        ''' FEActividadesResponse carries ActividadesTipo records in ResultGet, and each record's Id
        ''' and Orden are required elements.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False, Order:=0)> Public FEParamGetActividadesResult As FEActividadesResponse
    End Class

End Namespace
