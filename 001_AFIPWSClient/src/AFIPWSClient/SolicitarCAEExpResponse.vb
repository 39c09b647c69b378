Namespace AFIPWSClient
    ''' <summary>
    ''' Export result with a single error code and message. codes stays 0 when FEXErr is Nothing,
    ''' and the observations (Motivos_Obs) come as one text.
    ''' </summary>
    Public Class SolicitarCAEExpResponse

        Public CAE As String
        Public fechaVtoCAE As String
        Public codes As Integer
        Public msgs As String

        Public codesObserv As Integer()
        Public observaciones As String()

        Friend Sub SetSolicitarCAEResponse(ByVal caeRes As Wsfexv1.FEXResponseAuthorize)
            If caeRes.FEXResultAuth Is Nothing Then caeRes.FEXResultAuth = New Wsfexv1.ClsFEXOutAuthorize
            CAE = caeRes.FEXResultAuth.Cae
            If Not String.IsNullOrEmpty(caeRes.FEXResultAuth.Motivos_Obs) Then observaciones = {caeRes.FEXResultAuth.Motivos_Obs}
            fechaVtoCAE = caeRes.FEXResultAuth.Fch_venc_Cae
            If Not caeRes.FEXErr Is Nothing Then
                codes = caeRes.FEXErr.ErrCode
                msgs = caeRes.FEXErr.ErrMsg
            End If
        End Sub
    End Class
End Namespace
