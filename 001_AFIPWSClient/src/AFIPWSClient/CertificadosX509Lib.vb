Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates

Namespace AFIPWSClient
    ''' <summary>
    ''' Reads the signing certificate and signs the login request as CMS/PKCS#7 SignedData with the
    ''' content attached, as the authentication service expects.
    ''' </summary>
    Friend Class CertificadosX509Lib

        Public Shared Function ObtieneCertificadoDesdeArchivo(ByVal archivo As String) As X509Certificate2
            Return New X509Certificate2(IO.File.ReadAllBytes(archivo))
        End Function

        Public Shared Function FirmaBytesMensaje(ByVal mensaje As Byte(), ByVal certificadoFirmante As X509Certificate2) As Byte()
            Dim cmsFirmado As New SignedCms(New ContentInfo(mensaje))
            Dim firmante As New CmsSigner(certificadoFirmante)
            firmante.IncludeOption = X509IncludeOption.EndCertOnly
            cmsFirmado.ComputeSignature(firmante)
            Return cmsFirmado.Encode()
        End Function

    End Class
End Namespace
