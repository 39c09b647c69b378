Option Strict On
Option Explicit On


Namespace Wsfexv1
    
    ''' <summary>
    ''' Unlike the domestic contract, operations here take bare parameters instead of one wrapper
    ''' object. Each parameter name (Auth, Cmp, Fecha_CTZ and so on) becomes an element name in the
    ''' request body, so renaming a parameter changes the XML sent. The lower-case "fexv1" in the
    ''' Namespace must stay as written. No operation declares a fault contract, so service faults
    ''' surface as untyped FaultException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/", ConfigurationName:="Wsfexv1.ServiceSoap")>  _
    Public Interface ServiceSoap
        
        ''' <summary>
        ''' Each synchronous method is paired with an Async one carrying the same Action. WCF maps
        ''' both to a single operation, so their Action and parameter lists must stay identical or
        ''' the contract fails validation when the channel is built. The synchronous form blocks the
        ''' calling thread until the reply arrives or the call times out. The Async form returns a
        ''' Task and leaves a Windows Forms UI thread free meanwhile.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXAuthorize", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXAuthorize(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Cmp As Global.AFIPWSClient.Wsfexv1.ClsFEXRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponseAuthorize
        
        ''' <summary>
        ''' WCF pairs this method with FEXAuthorize by dropping the Async suffix and matching the
        ''' rest of the name. Renaming either method alone would give two operations with the same
        ''' Action, and WCF rejects that when it builds the contract. Only the OperationContract
        ''' attribute is declared here; the XmlSerializerFormat setting sits on the synchronous twin
        ''' above.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXAuthorize", ReplyAction:="*")>  _
        Function FEXAuthorizeAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Cmp As Global.AFIPWSClient.Wsfexv1.ClsFEXRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponseAuthorize)
        
        ''' <summary>
        ''' The element name is again Cmp, but its type here is ClsFEXGetCMP, not the ClsFEXRequest
        ''' that FEXAuthorize takes. The two request objects cannot be swapped even though the XML
        ''' element has the same name. ReplyAction "*" accepts the reply whatever Action header it
        ''' carries.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetCMP", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetCMP(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Cmp As Global.AFIPWSClient.Wsfexv1.ClsFEXGetCMP) As Global.AFIPWSClient.Wsfexv1.FEXGetCMPResponse
        
        ''' <summary>
        ''' Keep the parameters in the same order and with the same names as FEXGetCMP: Auth first,
        ''' then Cmp. With bare parameters, that order and those names set the element sequence in
        ''' the request body.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetCMP", ReplyAction:="*")>  _
        Function FEXGetCMPAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Cmp As Global.AFIPWSClient.Wsfexv1.ClsFEXGetCMP) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXGetCMPResponse)
        
        ''' <summary>
        ''' Reference-table queries like this one need only the Auth object. The Async twin below
        ''' sends the same request and returns a Task.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Cbte_Tipo", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetPARAM_Cbte_Tipo(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Cbte_Tipo
        
        ''' <summary>
        ''' The Task completes with the same FEXResponse_Cbte_Tipo type that the synchronous call
        ''' returns. A caller can switch between the two forms without changing how it reads the
        ''' response.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Cbte_Tipo", ReplyAction:="*")>  _
        Function FEXGetPARAM_Cbte_TipoAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Cbte_Tipo)
        
        ''' <summary>
        ''' Each table query returns its own response type, here FEXResponse_Tex, whose name does
        ''' not follow the operation name. Check the declaration itself rather than guessing the
        ''' type from the method name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Tipo_Expo", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetPARAM_Tipo_Expo(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Tex
        
        ''' <summary>
        ''' Only Auth is sent, so one ClsFEXAuthRequest instance can be passed to each of these
        ''' table queries in turn.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Tipo_Expo", ReplyAction:="*")>  _
        Function FEXGetPARAM_Tipo_ExpoAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Tex)
        
        ''' <summary>
        ''' The Action is the contract namespace followed by the operation name, and it is sent as
        ''' the SOAP action. A typo here still compiles and only shows up as a failed call at run
        ''' time, so copy the text exactly.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Incoterms", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetPARAM_Incoterms(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Inc
        
        ''' <summary>
        ''' Like every Async method in this interface, this one has only OperationContractAttribute.
        ''' Adding a different format attribute to one member of a pair would make the two disagree.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Incoterms", ReplyAction:="*")>  _
        Function FEXGetPARAM_IncotermsAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Inc)
        
        ''' <summary>
        ''' The method name also becomes the WCF operation name, and so the name of the request's
        ''' wrapper element. Renaming FEXGetPARAM_Idiomas changes the XML sent, even if the Action
        ''' is left alone.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Idiomas", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetPARAM_Idiomas(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Idi
        
        ''' <summary>
        ''' This Async twin returns Task(Of FEXResponse_Idi), the same type as FEXGetPARAM_Idiomas
        ''' above.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Idiomas", ReplyAction:="*")>  _
        Function FEXGetPARAM_IdiomasAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Idi)
        
        ''' <summary>
        ''' This is a parameterless table query like its neighbours. It returns FEXResponse_Umed,
        ''' whose casing differs from the UMed in the operation name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_UMed", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetPARAM_UMed(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Umed
        
        ''' <summary>
        ''' This Async twin of FEXGetPARAM_UMed must keep the upper-case UMed spelling. The pairing
        ''' is matched on the name minus the Async suffix.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_UMed", ReplyAction:="*")>  _
        Function FEXGetPARAM_UMedAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Umed)
        
        ''' <summary>
        ''' This query and FEXGetPARAM_DST_CUIT below both take only Auth. They differ only in
        ''' Action and response type, so a wrong Action string would return the other table's shape
        ''' into the wrong type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_DST_pais", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetPARAM_DST_pais(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_DST_pais
        
        ''' <summary>
        ''' This is the Async twin of FEXGetPARAM_DST_pais, with the same Action and the same single
        ''' Auth element.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_DST_pais", ReplyAction:="*")>  _
        Function FEXGetPARAM_DST_paisAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_DST_pais)
        
        ''' <summary>
        ''' The operation name keeps the upper-case CUIT while its response type
        ''' FEXResponse_DST_cuit uses lower case. XML names are case-sensitive, so the method name
        ''' must stay exactly as written.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_DST_CUIT", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetPARAM_DST_CUIT(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_DST_cuit
        
        ''' <summary>
        ''' This Async twin must keep the upper-case CUIT spelling so that it still matches
        ''' FEXGetPARAM_DST_CUIT once the suffix is removed.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_DST_CUIT", ReplyAction:="*")>  _
        Function FEXGetPARAM_DST_CUITAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_DST_cuit)
        
        ''' <summary>
        ''' FEXGetPARAM_MON takes no date. FEXGetPARAM_MON_CON_COTIZACION below adds Fecha_CTZ and
        ''' has its own Action and its own response type, so the two results are not the same type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_MON", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetPARAM_MON(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Mon
        
        ''' <summary>
        ''' This is the Async twin of FEXGetPARAM_MON and returns Task(Of FEXResponse_Mon).
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_MON", ReplyAction:="*")>  _
        Function FEXGetPARAM_MONAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Mon)
        
        ''' <summary>
        ''' Fecha_CTZ is a plain String, so the proxy applies no date formatting or validation; the
        ''' caller must supply the text in the form the service expects.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_MON_CON_COTIZACION", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetPARAM_MON_CON_COTIZACION(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Fecha_CTZ As String) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Mon_CON_COTIZACION
        
        ''' <summary>
        ''' The names Auth and Fecha_CTZ must match the synchronous form, because each becomes an
        ''' element name in the request body. The date text passes through unchanged here too.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_MON_CON_COTIZACION", ReplyAction:="*")>  _
        Function FEXGetPARAM_MON_CON_COTIZACIONAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Fecha_CTZ As String) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Mon_CON_COTIZACION)
        
        ''' <summary>
        ''' This is the only operation whose Auth parameter is a ClsFEX_LastCMP rather than a
        ''' ClsFEXAuthRequest, so the object used elsewhere cannot be passed here. The element name
        ''' stays Auth.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetLast_CMP", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetLast_CMP(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEX_LastCMP) As Global.AFIPWSClient.Wsfexv1.FEXResponseLast_CMP
        
        ''' <summary>
        ''' This form also takes ClsFEX_LastCMP. No overload accepts a ClsFEXAuthRequest, so a
        ''' caller holding only that object must build a ClsFEX_LastCMP first.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetLast_CMP", ReplyAction:="*")>  _
        Function FEXGetLast_CMPAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEX_LastCMP) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponseLast_CMP)
        
        ''' <summary>
        ''' FEXDummy takes no Auth, so it can be called before any access ticket has been obtained.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXDummy", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXDummy() As Global.AFIPWSClient.Wsfexv1.DummyResponse
        
        ''' <summary>
        ''' The request carries no credentials. A successful reply therefore shows only that the
        ''' endpoint and binding work, not that any Auth object would be accepted.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXDummy", ReplyAction:="*")>  _
        Function FEXDummyAsync() As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.DummyResponse)
        
        ''' <summary>
        ''' Mon_id is sent exactly as given; the proxy does not check it against the currency table.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Ctz", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetPARAM_Ctz(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Mon_id As String) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Ctz
        
        ''' <summary>
        ''' Auth comes before Mon_id, as in FEXGetPARAM_Ctz. Swapping the two would change the
        ''' element order and break the pairing.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Ctz", ReplyAction:="*")>  _
        Function FEXGetPARAM_CtzAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal Mon_id As String) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Ctz)
        
        ''' <summary>
        ''' Unlike FEXGetLast_CMP, this operation takes the ordinary ClsFEXAuthRequest. It returns
        ''' FEXResponse_LastID, a different type from FEXResponseLast_CMP, so the two lookups are
        ''' not interchangeable.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetLast_ID", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetLast_ID(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_LastID
        
        ''' <summary>
        ''' This is the Async twin of FEXGetLast_ID and takes only the Auth element.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetLast_ID", ReplyAction:="*")>  _
        Function FEXGetLast_IDAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_LastID)
        
        ''' <summary>
        ''' This is another Auth-only table query, returning FEXResponse_PtoVenta.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_PtoVenta", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetPARAM_PtoVenta(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_PtoVenta
        
        ''' <summary>
        ''' The awaited result is FEXResponse_PtoVenta, the same type as the synchronous call
        ''' returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_PtoVenta", ReplyAction:="*")>  _
        Function FEXGetPARAM_PtoVentaAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_PtoVenta)
        
        ''' <summary>
        ''' ID_Permiso is text and Dst_merc an Integer, so Dst_merc is limited to the 32-bit signed
        ''' range.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXCheck_Permiso", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXCheck_Permiso(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal ID_Permiso As String, ByVal Dst_merc As Integer) As Global.AFIPWSClient.Wsfexv1.FEXResponse_CheckPermiso
        
        ''' <summary>
        ''' Dst_merc is an Integer, a value type that cannot be Nothing, so it is always written
        ''' into the request. An unset value goes out as 0 rather than being left out.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXCheck_Permiso", ReplyAction:="*")>  _
        Function FEXCheck_PermisoAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest, ByVal ID_Permiso As String, ByVal Dst_merc As Integer) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_CheckPermiso)
        
        ''' <summary>
        ''' Optional-data parameters are queried with Auth alone and returned as FEXResponse_Opc.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Opcionales", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetPARAM_Opcionales(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Opc
        
        ''' <summary>
        ''' This is the Async twin of FEXGetPARAM_Opcionales, with the same Action and parameter.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Opcionales", ReplyAction:="*")>  _
        Function FEXGetPARAM_OpcionalesAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Opc)
        
        ''' <summary>
        ''' This is the last table query in the contract and returns FEXResponse_Actividades. Any
        ''' operation added later needs its own synchronous and Async pair with one shared Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Actividades", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function FEXGetPARAM_Actividades(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As Global.AFIPWSClient.Wsfexv1.FEXResponse_Actividades
        
        ''' <summary>
        ''' This Async twin closes the interface. Like the others, it carries only
        ''' OperationContractAttribute with the same Action as its synchronous partner.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Actividades", ReplyAction:="*")>  _
        Function FEXGetPARAM_ActividadesAsync(ByVal Auth As Global.AFIPWSClient.Wsfexv1.ClsFEXAuthRequest) As System.Threading.Tasks.Task(Of Global.AFIPWSClient.Wsfexv1.FEXResponse_Actividades)
        
    End Interface
    
End Namespace
