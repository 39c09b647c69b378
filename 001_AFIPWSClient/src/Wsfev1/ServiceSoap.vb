' Declares the WCF service contract for twenty-one SOAP operations, each sending one request
' message type and returning the response type named after the same operation. Each operation sets
' an explicit SOAP action, which is the contract namespace followed by the operation name, while
' ReplyAction "*" accepts a reply with any action. No operation declares a fault contract or a
' serializer format attribute, so a service fault reaches the caller as an untyped FaultException.
Option Strict On
Option Explicit On


Namespace Wsfev1
    
    ''' <summary>
    ''' The namespace qualifies the messages on the wire, while the client endpoint in configuration
    ''' must name "Wsfev1.ServiceSoap" for WCF to bind it to this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://ar.gov.afip.dif.FEV1/", ConfigurationName:="Wsfev1.ServiceSoap")>  _
    Public Interface ServiceSoap
        
        ''' <summary>
        ''' Each Action is sent as the request's SOAP action, so the string must stay exactly as
        ''' written even if the VB method is renamed; here it is the contract namespace followed by
        ''' "FECAESolicitar".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FECAESolicitar", ReplyAction:="*")>  _
        Function FECAESolicitar(ByVal request As Global.AFIPWSClient.Wsfev1.FECAESolicitarRequest) As Global.AFIPWSClient.Wsfev1.FECAESolicitarResponse
        
        ''' <summary>
        ''' The operation name already ends in "Request", so its request type is
        ''' FECompTotXRequestRequest; the doubled suffix belongs to the type name and must stay as
        ''' written.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FECompTotXRequest", ReplyAction:="*")>  _
        Function FECompTotXRequest(ByVal request As Global.AFIPWSClient.Wsfev1.FECompTotXRequestRequest) As Global.AFIPWSClient.Wsfev1.FECompTotXRequestResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FEDummy", ReplyAction:="*")>  _
        Function FEDummy(ByVal request As Global.AFIPWSClient.Wsfev1.FEDummyRequest) As Global.AFIPWSClient.Wsfev1.FEDummyResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FECompUltimoAutorizado", ReplyAction:="*")>  _
        Function FECompUltimoAutorizado(ByVal request As Global.AFIPWSClient.Wsfev1.FECompUltimoAutorizadoRequest) As Global.AFIPWSClient.Wsfev1.FECompUltimoAutorizadoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FECompConsultar", ReplyAction:="*")>  _
        Function FECompConsultar(ByVal request As Global.AFIPWSClient.Wsfev1.FECompConsultarRequest) As Global.AFIPWSClient.Wsfev1.FECompConsultarResponse
        
        ''' <summary>
        ''' This operation and the four after it, through FECAEAConsultar, share the FECAEA prefix
        ''' and follow the same one-request, one-response pattern, each with its own action string.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FECAEARegInformativo", ReplyAction:="*")>  _
        Function FECAEARegInformativo(ByVal request As Global.AFIPWSClient.Wsfev1.FECAEARegInformativoRequest) As Global.AFIPWSClient.Wsfev1.FECAEARegInformativoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FECAEASolicitar", ReplyAction:="*")>  _
        Function FECAEASolicitar(ByVal request As Global.AFIPWSClient.Wsfev1.FECAEASolicitarRequest) As Global.AFIPWSClient.Wsfev1.FECAEASolicitarResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FECAEASinMovimientoConsultar", ReplyAction:="*")>  _
        Function FECAEASinMovimientoConsultar(ByVal request As Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoConsultarRequest) As Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoConsultarResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FECAEASinMovimientoInformar", ReplyAction:="*")>  _
        Function FECAEASinMovimientoInformar(ByVal request As Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoInformarRequest) As Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoInformarResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FECAEAConsultar", ReplyAction:="*")>  _
        Function FECAEAConsultar(ByVal request As Global.AFIPWSClient.Wsfev1.FECAEAConsultarRequest) As Global.AFIPWSClient.Wsfev1.FECAEAConsultarResponse
        
        ''' <summary>
        ''' This operation and the ten after it share the FEParamGet prefix, and each pairs a
        ''' request type and a response type named after the operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FEParamGetCotizacion", ReplyAction:="*")>  _
        Function FEParamGetCotizacion(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetCotizacionRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetCotizacionResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FEParamGetTiposTributos", ReplyAction:="*")>  _
        Function FEParamGetTiposTributos(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposTributosRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposTributosResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FEParamGetTiposMonedas", ReplyAction:="*")>  _
        Function FEParamGetTiposMonedas(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposMonedasRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposMonedasResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FEParamGetTiposIva", ReplyAction:="*")>  _
        Function FEParamGetTiposIva(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposIvaRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposIvaResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FEParamGetTiposOpcional", ReplyAction:="*")>  _
        Function FEParamGetTiposOpcional(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposOpcionalRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposOpcionalResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FEParamGetTiposConcepto", ReplyAction:="*")>  _
        Function FEParamGetTiposConcepto(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposConceptoRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposConceptoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FEParamGetPtosVenta", ReplyAction:="*")>  _
        Function FEParamGetPtosVenta(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetPtosVentaRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetPtosVentaResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FEParamGetTiposCbte", ReplyAction:="*")>  _
        Function FEParamGetTiposCbte(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposCbteRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposCbteResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FEParamGetTiposDoc", ReplyAction:="*")>  _
        Function FEParamGetTiposDoc(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposDocRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposDocResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FEParamGetTiposPaises", ReplyAction:="*")>  _
        Function FEParamGetTiposPaises(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposPaisesRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposPaisesResponse
        
        ''' <summary>
        ''' Adding an operation after this one means adding a method whose Action has the same
        ''' namespace-plus-name form, together with matching request and response types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.FEV1/FEParamGetActividades", ReplyAction:="*")>  _
        Function FEParamGetActividades(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetActividadesRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetActividadesResponse
        
    End Interface
    
End Namespace
