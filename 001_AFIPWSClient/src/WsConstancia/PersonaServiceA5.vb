' Declares the WCF service contract that a client channel uses to call five SOAP operations, each
' sending one request message type and returning its matching response type. All five send an
' empty SOAP action and accept a reply with any action. All five use XmlSerializer formatting with
' faults supported, so both messages and fault details are read and written by XmlSerializer. Four
' operations declare SRValidationException as a typed fault, and dummy declares none.
Option Strict On
Option Explicit On


Namespace WsConstancia
    
    ''' <summary>
    ''' ConfigurationName must equal the contract name given on the client endpoint in
    ''' configuration, or WCF finds no endpoint for this interface; Namespace sets the XML namespace
    ''' that qualifies the messages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="WsConstancia.PersonaServiceA5", [Namespace]:="http://a5.soap.ws.server.puc.sr/")>  _
    Public Interface PersonaServiceA5
        
        ''' <summary>
        ''' Action "" sends an empty SOAP action, and ReplyAction "*" stops the reply's action from
        ''' being checked; SupportFaults lets the declared fault detail be deserialized by
        ''' XmlSerializer into a typed FaultException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(Global.AFIPWSClient.WsConstancia.SRValidationException), Action:="", Name:="SRValidationException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getPersona(ByVal request As Global.AFIPWSClient.WsConstancia.getPersona) As <System.ServiceModel.MessageParameterAttribute(Name:="personaReturn")> Global.AFIPWSClient.WsConstancia.getPersonaResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(Global.AFIPWSClient.WsConstancia.SRValidationException), Action:="", Name:="SRValidationException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getPersonaList(ByVal request As Global.AFIPWSClient.WsConstancia.getPersonaList) As <System.ServiceModel.MessageParameterAttribute(Name:="personaListReturn")> Global.AFIPWSClient.WsConstancia.getPersonaListResponse
        
        ''' <summary>
        ''' Same pairing and fault as getPersona, and it also names its return part "personaReturn".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(Global.AFIPWSClient.WsConstancia.SRValidationException), Action:="", Name:="SRValidationException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getPersona_v2(ByVal request As Global.AFIPWSClient.WsConstancia.getPersona_v2) As <System.ServiceModel.MessageParameterAttribute(Name:="personaReturn")> Global.AFIPWSClient.WsConstancia.getPersona_v2Response
        
        ''' <summary>
        ''' dummy is the only operation here without a FaultContract, so any fault it returns
        ''' reaches the caller as an untyped FaultException rather than as SRValidationException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function dummy(ByVal request As Global.AFIPWSClient.WsConstancia.dummy) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Global.AFIPWSClient.WsConstancia.dummyResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(Global.AFIPWSClient.WsConstancia.SRValidationException), Action:="", Name:="SRValidationException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getPersonaList_v2(ByVal request As Global.AFIPWSClient.WsConstancia.getPersonaList_v2) As <System.ServiceModel.MessageParameterAttribute(Name:="personaListReturn")> Global.AFIPWSClient.WsConstancia.getPersonaList_v2Response
        
    End Interface
    
End Namespace
