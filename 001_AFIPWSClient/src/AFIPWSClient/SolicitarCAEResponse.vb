' Holds a domestic CAE result: the CAE, its expiry, and two pairs of parallel arrays, codes with
' msgs and codesObserv with observaciones, where entry i of one matches entry i of the other. It
' is filled either from the service reply or by Servicio with one local code from 100 to 103.
Namespace AFIPWSClient
    Public Class SolicitarCAEResponse

        Public CAE As String
        Public fechaVtoCAE As String
        Public codes As Integer()
        Public msgs As String()

        Public codesObserv As Integer()
        Public observaciones As String()

        ''' <summary>
        ''' Reads only the first detail entry, FeDetResp(0). A reply without details (errors only)
        ''' is read as one empty entry, so its errors still reach the caller.
        ''' </summary>
        Friend Sub SetSolicitarCAEResponse(ByVal caeRes As Wsfev1.FECAEResponse)
            If caeRes.FeDetResp Is Nothing Then caeRes.FeDetResp = {New Wsfev1.FECAEDetResponse}
            CAE = caeRes.FeDetResp(0).CAE
            fechaVtoCAE = caeRes.FeDetResp(0).CAEFchVto
            ' Errors are copied index by index, so two errors give codes and msgs of length two;
            ' with no Errors, both stay Nothing.
            If Not caeRes.Errors Is Nothing Then
                Dim c As Integer = caeRes.Errors.Length
                codes = New Integer(0 To c - 1) {}
                msgs = New String(0 To c - 1) {}
                For i As Integer = 0 To c - 1
                    codes(i) = caeRes.Errors(i).Code
                    msgs(i) = caeRes.Errors(i).Msg
                Next
            End If

            ' Observations come from the first detail entry only.
            If Not caeRes.FeDetResp(0).Observaciones Is Nothing Then
                Dim cobsv As Integer = caeRes.FeDetResp(0).Observaciones.Length
                codesObserv = New Integer(0 To cobsv - 1) {}
                observaciones = New String(0 To cobsv - 1) {}
                For i As Integer = 0 To cobsv - 1
                    observaciones(i) = caeRes.FeDetResp(0).Observaciones(i).Msg
                    codesObserv(i) = caeRes.FeDetResp(0).Observaciones(i).Code
                Next
            End If
        End Sub

        ''' <summary>
        ''' Overwrites any existing codes and msgs with one entry each, and leaves the CAE, expiry
        ''' and observations untouched.
        ''' </summary>
        Friend Sub SetMessage(ByVal code As Integer, ByVal mensaje As String)
            codes = New Integer(0 To 0) {}
            msgs = New String(0 To 0) {}
            codes(0) = code
            msgs(0) = mensaje
        End Sub
    End Class
End Namespace
