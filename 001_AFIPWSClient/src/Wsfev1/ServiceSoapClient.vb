' Exposes each operation of the SOAP contract ServiceSoap to callers as a WCF client proxy built
' on ClientBase. Operations come in pairs. A message-level method implements the interface member
' and passes the wrapped request straight to the channel that the base class creates. A
' convenience overload takes plain arguments, packs them into a new request and body, calls the
' message-level member through the interface, and returns only the result carried in the response
' body. The class keeps no state of its own beyond what ClientBase holds, so the only order the
' code needs is to build the client with one of the constructors before calling any operation.
Namespace Wsfev1
    
    ''' <summary>
    ''' The two attributes keep the debugger from stepping into these one-line forwarders and mark
    ''' the class as tool-generated; neither changes runtime behaviour. The class both inherits
    ''' ClientBase(Of ServiceSoap) and implements ServiceSoap, and that is what lets every
    ''' convenience overload cast Me to the interface and reach the message-level members.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of Global.AFIPWSClient.Wsfev1.ServiceSoap)
        Implements Global.AFIPWSClient.Wsfev1.ServiceSoap
        
        ''' <summary>
        ''' Takes the binding and address from the application configuration file, using the client
        ''' endpoint declared for the ServiceSoap contract. If there is no such entry, or there are
        ''' several and none is named, WCF raises an error instead of building a usable client.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks the client endpoint element whose name matches endpointConfigurationName, so one
        ''' configuration file can hold several endpoints for the same contract and the caller
        ''' chooses one by name.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the named endpoint's binding and behaviours but replaces its address with
        ''' remoteAddress, given here as a URI string. A string that is not a valid absolute URI
        ''' fails when the address is formed.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string form, except that the address is already an EndpointAddress, which
        ''' can also carry an endpoint identity or address headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file at all, because both the binding and the address come from
        ''' code. Everything an endpoint element would otherwise supply, such as message size limits
        ''' or transport security, has to be set on the binding object before it is passed in.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Message-level form: it receives the complete request message, body included, and
        ''' forwards it unchanged. A SOAP fault or a transport error from the service surfaces as an
        ''' exception from the channel call. Neither this method nor the convenience overload below
        ''' catches it. The EditorBrowsable attribute hides this form from code completion so that
        ''' the overload is offered first.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function FECAESolicitar(ByVal request As Global.AFIPWSClient.Wsfev1.FECAESolicitarRequest) As Global.AFIPWSClient.Wsfev1.FECAESolicitarResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FECAESolicitar
            ' Channel is the proxy that ClientBase builds for ServiceSoap. In WCF the first call
            ' through it opens the client if Open was not called. A client that has gone to the
            ' Faulted state after a communication error refuses further calls, so a new
            ' ServiceSoapClient is needed then.
            Return MyBase.Channel.FECAESolicitar(request)
        End Function
        
        ''' <summary>
        ''' Convenience form for callers. Auth and FeCAEReq are placed into a new request body
        ''' exactly as given, and nothing here checks their contents. Only the FECAESolicitarResult
        ''' inside the response body is handed back.
        ''' </summary>
        Public Function FECAESolicitar(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest, ByVal FeCAEReq As Global.AFIPWSClient.Wsfev1.FECAERequest) As Global.AFIPWSClient.Wsfev1.FECAEResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FECAESolicitarRequest = New Global.AFIPWSClient.Wsfev1.FECAESolicitarRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FECAESolicitarRequestBody()
            inValue.Body.Auth = Auth
            inValue.Body.FeCAEReq = FeCAEReq
            ' Casting Me to ServiceSoap sends the call through the interface, so it reaches
            ' whichever member of this class implements FECAESolicitar, whatever that member is
            ' named. Every overload below uses the same cast.
            Dim retVal As Global.AFIPWSClient.Wsfev1.FECAESolicitarResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FECAESolicitar(inValue)
            ' Only the result element is returned; the wrapper and body objects are dropped, so
            ' nothing else in the response message reaches the caller of this overload.
            Return retVal.Body.FECAESolicitarResult
        End Function
        
        ''' <summary>
        ''' This member has the prefixed name Wsfev1_ServiceSoap_FECompTotXRequest, unlike
        ''' FECAESolicitar above. As a result, the name FECompTotXRequest on the class refers only
        ''' to the Auth overload, and the message form stays reachable through the ServiceSoap
        ''' interface or under this prefixed name. It has no access modifier, which in a Visual
        ''' Basic class means Public.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function Wsfev1_ServiceSoap_FECompTotXRequest(ByVal request As Global.AFIPWSClient.Wsfev1.FECompTotXRequestRequest) As Global.AFIPWSClient.Wsfev1.FECompTotXRequestResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FECompTotXRequest
            Return MyBase.Channel.FECompTotXRequest(request)
        End Function
        
        ''' <summary>
        ''' Sends only the Auth block, since this operation takes no other argument, and returns the
        ''' FERegXReqResponse object from the body's FECompTotXRequestResult.
        ''' </summary>
        Public Function FECompTotXRequest(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest) As Global.AFIPWSClient.Wsfev1.FERegXReqResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FECompTotXRequestRequest = New Global.AFIPWSClient.Wsfev1.FECompTotXRequestRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FECompTotXRequestRequestBody()
            inValue.Body.Auth = Auth
            Dim retVal As Global.AFIPWSClient.Wsfev1.FECompTotXRequestResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FECompTotXRequest(inValue)
            Return retVal.Body.FECompTotXRequestResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function FEDummy(ByVal request As Global.AFIPWSClient.Wsfev1.FEDummyRequest) As Global.AFIPWSClient.Wsfev1.FEDummyResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FEDummy
            Return MyBase.Channel.FEDummy(request)
        End Function
        
        ''' <summary>
        ''' This is the only operation in the class whose request body is sent without an Auth
        ''' value. The body is created and nothing is assigned to it, so the call needs no
        ''' credentials from the caller.
        ''' </summary>
        Public Function FEDummy() As Global.AFIPWSClient.Wsfev1.DummyResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FEDummyRequest = New Global.AFIPWSClient.Wsfev1.FEDummyRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FEDummyRequestBody()
            Dim retVal As Global.AFIPWSClient.Wsfev1.FEDummyResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FEDummy(inValue)
            Return retVal.Body.FEDummyResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function FECompUltimoAutorizado(ByVal request As Global.AFIPWSClient.Wsfev1.FECompUltimoAutorizadoRequest) As Global.AFIPWSClient.Wsfev1.FECompUltimoAutorizadoResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FECompUltimoAutorizado
            Return MyBase.Channel.FECompUltimoAutorizado(request)
        End Function
        
        ''' <summary>
        ''' PtoVta and CbteTipo are copied into the body as plain integers with no range or sign
        ''' check. The answer comes back typed as FERecuperaLastCbteResponse.
        ''' </summary>
        Public Function FECompUltimoAutorizado(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest, ByVal PtoVta As Integer, ByVal CbteTipo As Integer) As Global.AFIPWSClient.Wsfev1.FERecuperaLastCbteResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FECompUltimoAutorizadoRequest = New Global.AFIPWSClient.Wsfev1.FECompUltimoAutorizadoRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FECompUltimoAutorizadoRequestBody()
            inValue.Body.Auth = Auth
            inValue.Body.PtoVta = PtoVta
            inValue.Body.CbteTipo = CbteTipo
            Dim retVal As Global.AFIPWSClient.Wsfev1.FECompUltimoAutorizadoResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FECompUltimoAutorizado(inValue)
            Return retVal.Body.FECompUltimoAutorizadoResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function FECompConsultar(ByVal request As Global.AFIPWSClient.Wsfev1.FECompConsultarRequest) As Global.AFIPWSClient.Wsfev1.FECompConsultarResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FECompConsultar
            Return MyBase.Channel.FECompConsultar(request)
        End Function
        
        ''' <summary>
        ''' Both arguments go into the body as given, and no check on either happens before the
        ''' channel call. The reply is unwrapped from FECompConsultarResult.
        ''' </summary>
        Public Function FECompConsultar(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest, ByVal FeCompConsReq As Global.AFIPWSClient.Wsfev1.FECompConsultaReq) As Global.AFIPWSClient.Wsfev1.FECompConsultaResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FECompConsultarRequest = New Global.AFIPWSClient.Wsfev1.FECompConsultarRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FECompConsultarRequestBody()
            inValue.Body.Auth = Auth
            inValue.Body.FeCompConsReq = FeCompConsReq
            Dim retVal As Global.AFIPWSClient.Wsfev1.FECompConsultarResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FECompConsultar(inValue)
            Return retVal.Body.FECompConsultarResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function FECAEARegInformativo(ByVal request As Global.AFIPWSClient.Wsfev1.FECAEARegInformativoRequest) As Global.AFIPWSClient.Wsfev1.FECAEARegInformativoResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FECAEARegInformativo
            Return MyBase.Channel.FECAEARegInformativo(request)
        End Function
        
        ''' <summary>
        ''' The reply type here is FECAEAResponse, while FECAESolicitar returns FECAEResponse. These
        ''' are two separate result types, so code that handles one cannot be reused for the other
        ''' without changes.
        ''' </summary>
        Public Function FECAEARegInformativo(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest, ByVal FeCAEARegInfReq As Global.AFIPWSClient.Wsfev1.FECAEARequest) As Global.AFIPWSClient.Wsfev1.FECAEAResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FECAEARegInformativoRequest = New Global.AFIPWSClient.Wsfev1.FECAEARegInformativoRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FECAEARegInformativoRequestBody()
            inValue.Body.Auth = Auth
            inValue.Body.FeCAEARegInfReq = FeCAEARegInfReq
            Dim retVal As Global.AFIPWSClient.Wsfev1.FECAEARegInformativoResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FECAEARegInformativo(inValue)
            Return retVal.Body.FECAEARegInformativoResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function FECAEASolicitar(ByVal request As Global.AFIPWSClient.Wsfev1.FECAEASolicitarRequest) As Global.AFIPWSClient.Wsfev1.FECAEASolicitarResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FECAEASolicitar
            Return MyBase.Channel.FECAEASolicitar(request)
        End Function
        
        ''' <summary>
        ''' Periodo is an Integer but Orden is a Short. A caller converting a larger number such as
        ''' 40000 to Orden gets an OverflowException from Visual Basic's checked conversion before
        ''' this method is entered. Both values go into the body unchanged.
        ''' </summary>
        Public Function FECAEASolicitar(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest, ByVal Periodo As Integer, ByVal Orden As Short) As Global.AFIPWSClient.Wsfev1.FECAEAGetResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FECAEASolicitarRequest = New Global.AFIPWSClient.Wsfev1.FECAEASolicitarRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FECAEASolicitarRequestBody()
            inValue.Body.Auth = Auth
            inValue.Body.Periodo = Periodo
            inValue.Body.Orden = Orden
            Dim retVal As Global.AFIPWSClient.Wsfev1.FECAEASolicitarResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FECAEASolicitar(inValue)
            Return retVal.Body.FECAEASolicitarResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function FECAEASinMovimientoConsultar(ByVal request As Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoConsultarRequest) As Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoConsultarResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FECAEASinMovimientoConsultar
            Return MyBase.Channel.FECAEASinMovimientoConsultar(request)
        End Function
        
        ''' <summary>
        ''' The arguments come in the order Auth, CAEA, PtoVta, while FECAEASinMovimientoInformar
        ''' below takes PtoVta before CAEA. With Option Strict on, swapping them is a compile error,
        ''' since one is a String and the other an Integer. With Option Strict off, Visual Basic may
        ''' convert the values silently instead.
        ''' </summary>
        Public Function FECAEASinMovimientoConsultar(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest, ByVal CAEA As String, ByVal PtoVta As Integer) As Global.AFIPWSClient.Wsfev1.FECAEASinMovConsResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoConsultarRequest = New Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoConsultarRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoConsultarRequestBody()
            inValue.Body.Auth = Auth
            inValue.Body.CAEA = CAEA
            inValue.Body.PtoVta = PtoVta
            Dim retVal As Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoConsultarResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FECAEASinMovimientoConsultar(inValue)
            Return retVal.Body.FECAEASinMovimientoConsultarResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function FECAEASinMovimientoInformar(ByVal request As Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoInformarRequest) As Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoInformarResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FECAEASinMovimientoInformar
            Return MyBase.Channel.FECAEASinMovimientoInformar(request)
        End Function
        
        ''' <summary>
        ''' These are the same two values as in the consultation above, in the order PtoVta, CAEA.
        ''' The body fields are set by name, so only the caller's argument order differs between the
        ''' two methods.
        ''' </summary>
        Public Function FECAEASinMovimientoInformar(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest, ByVal PtoVta As Integer, ByVal CAEA As String) As Global.AFIPWSClient.Wsfev1.FECAEASinMovResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoInformarRequest = New Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoInformarRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoInformarRequestBody()
            inValue.Body.Auth = Auth
            inValue.Body.PtoVta = PtoVta
            inValue.Body.CAEA = CAEA
            Dim retVal As Global.AFIPWSClient.Wsfev1.FECAEASinMovimientoInformarResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FECAEASinMovimientoInformar(inValue)
            Return retVal.Body.FECAEASinMovimientoInformarResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function FECAEAConsultar(ByVal request As Global.AFIPWSClient.Wsfev1.FECAEAConsultarRequest) As Global.AFIPWSClient.Wsfev1.FECAEAConsultarResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FECAEAConsultar
            Return MyBase.Channel.FECAEAConsultar(request)
        End Function
        
        ''' <summary>
        ''' Takes the same Periodo and Orden pair as FECAEASolicitar and returns the same
        ''' FECAEAGetResponse type, so one piece of caller code can process both replies. Only the
        ''' request and response messages differ.
        ''' </summary>
        Public Function FECAEAConsultar(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest, ByVal Periodo As Integer, ByVal Orden As Short) As Global.AFIPWSClient.Wsfev1.FECAEAGetResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FECAEAConsultarRequest = New Global.AFIPWSClient.Wsfev1.FECAEAConsultarRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FECAEAConsultarRequestBody()
            inValue.Body.Auth = Auth
            inValue.Body.Periodo = Periodo
            inValue.Body.Orden = Orden
            Dim retVal As Global.AFIPWSClient.Wsfev1.FECAEAConsultarResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FECAEAConsultar(inValue)
            Return retVal.Body.FECAEAConsultarResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function FEParamGetCotizacion(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetCotizacionRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetCotizacionResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FEParamGetCotizacion
            Return MyBase.Channel.FEParamGetCotizacion(request)
        End Function
        
        ''' <summary>
        ''' MonId is sent exactly as received, with no trimming or case change, so the caller must
        ''' supply it in the exact form the service matches on.
        ''' </summary>
        Public Function FEParamGetCotizacion(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest, ByVal MonId As String) As Global.AFIPWSClient.Wsfev1.FECotizacionResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FEParamGetCotizacionRequest = New Global.AFIPWSClient.Wsfev1.FEParamGetCotizacionRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FEParamGetCotizacionRequestBody()
            inValue.Body.Auth = Auth
            inValue.Body.MonId = MonId
            Dim retVal As Global.AFIPWSClient.Wsfev1.FEParamGetCotizacionResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FEParamGetCotizacion(inValue)
            Return retVal.Body.FEParamGetCotizacionResult
        End Function
        
        ''' <summary>
        ''' Like the other prefixed members that follow, this one keeps the message form away from
        ''' the class's FEParamGetTiposTributos name, so that name resolves to the Auth-only
        ''' overload. Code that holds the client as a ServiceSoap still calls the message form under
        ''' its contract name.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function Wsfev1_ServiceSoap_FEParamGetTiposTributos(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposTributosRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposTributosResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FEParamGetTiposTributos
            Return MyBase.Channel.FEParamGetTiposTributos(request)
        End Function
        
        ''' <summary>
        ''' Every FEParamGet overload from here on has the same shape: a new request and body, only
        ''' Auth assigned, the call through the interface, and the typed result read off the body.
        ''' They differ only in their message and result types.
        ''' </summary>
        Public Function FEParamGetTiposTributos(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest) As Global.AFIPWSClient.Wsfev1.FETributoResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FEParamGetTiposTributosRequest = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposTributosRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposTributosRequestBody()
            inValue.Body.Auth = Auth
            Dim retVal As Global.AFIPWSClient.Wsfev1.FEParamGetTiposTributosResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FEParamGetTiposTributos(inValue)
            Return retVal.Body.FEParamGetTiposTributosResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function Wsfev1_ServiceSoap_FEParamGetTiposMonedas(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposMonedasRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposMonedasResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FEParamGetTiposMonedas
            Return MyBase.Channel.FEParamGetTiposMonedas(request)
        End Function
        
        Public Function FEParamGetTiposMonedas(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest) As Global.AFIPWSClient.Wsfev1.MonedaResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FEParamGetTiposMonedasRequest = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposMonedasRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposMonedasRequestBody()
            inValue.Body.Auth = Auth
            Dim retVal As Global.AFIPWSClient.Wsfev1.FEParamGetTiposMonedasResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FEParamGetTiposMonedas(inValue)
            Return retVal.Body.FEParamGetTiposMonedasResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function Wsfev1_ServiceSoap_FEParamGetTiposIva(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposIvaRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposIvaResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FEParamGetTiposIva
            Return MyBase.Channel.FEParamGetTiposIva(request)
        End Function
        
        Public Function FEParamGetTiposIva(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest) As Global.AFIPWSClient.Wsfev1.IvaTipoResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FEParamGetTiposIvaRequest = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposIvaRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposIvaRequestBody()
            inValue.Body.Auth = Auth
            Dim retVal As Global.AFIPWSClient.Wsfev1.FEParamGetTiposIvaResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FEParamGetTiposIva(inValue)
            Return retVal.Body.FEParamGetTiposIvaResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function Wsfev1_ServiceSoap_FEParamGetTiposOpcional(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposOpcionalRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposOpcionalResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FEParamGetTiposOpcional
            Return MyBase.Channel.FEParamGetTiposOpcional(request)
        End Function
        
        Public Function FEParamGetTiposOpcional(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest) As Global.AFIPWSClient.Wsfev1.OpcionalTipoResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FEParamGetTiposOpcionalRequest = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposOpcionalRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposOpcionalRequestBody()
            inValue.Body.Auth = Auth
            Dim retVal As Global.AFIPWSClient.Wsfev1.FEParamGetTiposOpcionalResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FEParamGetTiposOpcional(inValue)
            Return retVal.Body.FEParamGetTiposOpcionalResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function Wsfev1_ServiceSoap_FEParamGetTiposConcepto(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposConceptoRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposConceptoResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FEParamGetTiposConcepto
            Return MyBase.Channel.FEParamGetTiposConcepto(request)
        End Function
        
        Public Function FEParamGetTiposConcepto(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest) As Global.AFIPWSClient.Wsfev1.ConceptoTipoResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FEParamGetTiposConceptoRequest = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposConceptoRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposConceptoRequestBody()
            inValue.Body.Auth = Auth
            Dim retVal As Global.AFIPWSClient.Wsfev1.FEParamGetTiposConceptoResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FEParamGetTiposConcepto(inValue)
            Return retVal.Body.FEParamGetTiposConceptoResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function Wsfev1_ServiceSoap_FEParamGetPtosVenta(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetPtosVentaRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetPtosVentaResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FEParamGetPtosVenta
            Return MyBase.Channel.FEParamGetPtosVenta(request)
        End Function
        
        ''' <summary>
        ''' Unlike the other lookups nearby, this one is keyed to the caller's own account rather
        ''' than a fixed table. Its result type, FEPtoVentaResponse, is handed back exactly as
        ''' received, with no filtering here.
        ''' </summary>
        Public Function FEParamGetPtosVenta(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest) As Global.AFIPWSClient.Wsfev1.FEPtoVentaResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FEParamGetPtosVentaRequest = New Global.AFIPWSClient.Wsfev1.FEParamGetPtosVentaRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FEParamGetPtosVentaRequestBody()
            inValue.Body.Auth = Auth
            Dim retVal As Global.AFIPWSClient.Wsfev1.FEParamGetPtosVentaResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FEParamGetPtosVenta(inValue)
            Return retVal.Body.FEParamGetPtosVentaResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function Wsfev1_ServiceSoap_FEParamGetTiposCbte(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposCbteRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposCbteResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FEParamGetTiposCbte
            Return MyBase.Channel.FEParamGetTiposCbte(request)
        End Function
        
        Public Function FEParamGetTiposCbte(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest) As Global.AFIPWSClient.Wsfev1.CbteTipoResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FEParamGetTiposCbteRequest = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposCbteRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposCbteRequestBody()
            inValue.Body.Auth = Auth
            Dim retVal As Global.AFIPWSClient.Wsfev1.FEParamGetTiposCbteResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FEParamGetTiposCbte(inValue)
            Return retVal.Body.FEParamGetTiposCbteResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function Wsfev1_ServiceSoap_FEParamGetTiposDoc(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposDocRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposDocResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FEParamGetTiposDoc
            Return MyBase.Channel.FEParamGetTiposDoc(request)
        End Function
        
        Public Function FEParamGetTiposDoc(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest) As Global.AFIPWSClient.Wsfev1.DocTipoResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FEParamGetTiposDocRequest = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposDocRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposDocRequestBody()
            inValue.Body.Auth = Auth
            Dim retVal As Global.AFIPWSClient.Wsfev1.FEParamGetTiposDocResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FEParamGetTiposDoc(inValue)
            Return retVal.Body.FEParamGetTiposDocResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function Wsfev1_ServiceSoap_FEParamGetTiposPaises(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetTiposPaisesRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetTiposPaisesResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FEParamGetTiposPaises
            Return MyBase.Channel.FEParamGetTiposPaises(request)
        End Function
        
        Public Function FEParamGetTiposPaises(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest) As Global.AFIPWSClient.Wsfev1.FEPaisResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FEParamGetTiposPaisesRequest = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposPaisesRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FEParamGetTiposPaisesRequestBody()
            inValue.Body.Auth = Auth
            Dim retVal As Global.AFIPWSClient.Wsfev1.FEParamGetTiposPaisesResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FEParamGetTiposPaises(inValue)
            Return retVal.Body.FEParamGetTiposPaisesResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function Wsfev1_ServiceSoap_FEParamGetActividades(ByVal request As Global.AFIPWSClient.Wsfev1.FEParamGetActividadesRequest) As Global.AFIPWSClient.Wsfev1.FEParamGetActividadesResponse Implements Global.AFIPWSClient.Wsfev1.ServiceSoap.FEParamGetActividades
            Return MyBase.Channel.FEParamGetActividades(request)
        End Function
        
        ''' <summary>
        ''' This is the last operation pair in the class. Because the class implements ServiceSoap,
        ''' any operation added to that interface needs at least a message-level member here before
        ''' the code compiles; a convenience overload in the same shape is optional.
        ''' </summary>
        Public Function FEParamGetActividades(ByVal Auth As Global.AFIPWSClient.Wsfev1.FEAuthRequest) As Global.AFIPWSClient.Wsfev1.FEActividadesResponse
            Dim inValue As Global.AFIPWSClient.Wsfev1.FEParamGetActividadesRequest = New Global.AFIPWSClient.Wsfev1.FEParamGetActividadesRequest()
            inValue.Body = New Global.AFIPWSClient.Wsfev1.FEParamGetActividadesRequestBody()
            inValue.Body.Auth = Auth
            Dim retVal As Global.AFIPWSClient.Wsfev1.FEParamGetActividadesResponse = CType(Me,Global.AFIPWSClient.Wsfev1.ServiceSoap).FEParamGetActividades(inValue)
            Return retVal.Body.FEParamGetActividadesResult
        End Function
    End Class
    
End Namespace
