Option Strict On
Option Explicit On


Namespace Wsaa
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="Wsaa.LoginCMS", [Namespace]:="https://wsaa.afip.gov.ar/ws/services/LoginCms")>  _
    Public Interface LoginCMS
        
        ''' <summary>
        ''' Only a fault whose detail element is named "fault" is read as LoginFault; any other
        ''' fault stays untyped.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(Gestión.Wsaa.LoginFault), Action:="", Name:="fault")>  _
        Function loginCms(ByVal request As Gestión.Wsaa.loginCmsRequest) As Gestión.Wsaa.loginCmsResponse
        
    End Interface
    
End Namespace
