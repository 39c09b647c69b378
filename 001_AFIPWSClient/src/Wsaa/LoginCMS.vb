' Declares the WCF contract for a single loginCms call that sends a loginCmsRequest and returns a
' loginCmsResponse, with LoginFault declared as its typed fault under the name "fault".
Option Strict On
Option Explicit On


Namespace Wsaa
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="Wsaa.LoginCMS", [Namespace]:="https://wsaa.afip.gov.ar/ws/services/LoginCms")>  _
    Public Interface LoginCMS
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(Global.AFIPWSClient.Wsaa.LoginFault), Action:="", Name:="fault")>  _
        Function loginCms(ByVal request As Global.AFIPWSClient.Wsaa.loginCmsRequest) As Global.AFIPWSClient.Wsaa.loginCmsResponse
        
    End Interface
    
End Namespace
