' Client half of the authentication service (WSAA) contract LoginCMS: the loginCms request and
' response wrappers, the fault detail and the client that sends the signed request.
Namespace Wsaa

    <MessageContract(WrapperName:="loginCms", WrapperNamespace:="http://wsaa.view.sua.dvadac.desein.afip.gov", IsWrapped:=True)>
    Public Class loginCmsRequest
        <MessageBodyMember([Namespace]:="http://wsaa.view.sua.dvadac.desein.afip.gov", Order:=0)> Public in0 As String
    End Class

    <MessageContract(WrapperName:="loginCmsResponse", WrapperNamespace:="http://wsaa.view.sua.dvadac.desein.afip.gov", IsWrapped:=True)>
    Public Class loginCmsResponse
        <MessageBodyMember([Namespace]:="http://wsaa.view.sua.dvadac.desein.afip.gov", Order:=0)> Public loginCmsReturn As String
    End Class

    <DataContract(Name:="LoginFault", [Namespace]:="http://wsaa.view.sua.dvadac.desein.afip.gov")> Public Class LoginFault
    End Class

    Public Class LoginCMSClient
        Inherits ClientBase(Of LoginCMS)

        Public Function loginCms(ByVal in0 As String) As String
            Return Channel.loginCms(New loginCmsRequest With {.in0 = in0}).loginCmsReturn
        End Function
    End Class

End Namespace
