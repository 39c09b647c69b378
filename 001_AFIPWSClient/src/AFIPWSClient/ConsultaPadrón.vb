Namespace AFIPWSClient
    ''' <summary>
    ''' Taxpayer lookup through the registration-record service (PersonaServiceA5).
    ''' </summary>
    Friend Class ConsultaPadrón

        ''' <summary>
        ''' Availability probe: it returns True only when the dummy operation reports "OK" for all
        ''' three of application, database and authentication server. Any exception is written
        ''' through Persistencia.EscribirLog and becomes False instead of propagating.
        ''' </summary>
        Public ReadOnly Property ServerAFIPDisponible As Boolean
            Get
                Try
                    Dim r As WsConstancia.dummyReturn = Util.Llamar(New WsConstancia.PersonaServiceA5Client(), Function(c) c.dummy())
                    Return r.appserver = "OK" And r.dbserver = "OK" And r.authserver = "OK"
                Catch ex As Exception
                    Persistencia.EscribirLog("Error al Invocar el WsConstancia.dummy", ex.Message)
                    Return False
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Unlike the probe, a failure here is written to the log and then rethrown, so callers
        ''' must catch it. The client takes token before sign, the reverse of this method's
        ''' parameters.
        ''' </summary>
        Public Function SolicitarConstancia(ByVal sign As String, ByVal token As String, ByVal cuitRepresentada As Long, ByVal idPersona As Long) As WsConstancia.personaReturn
            Try
                Return Util.Llamar(New WsConstancia.PersonaServiceA5Client(), Function(c) c.getPersona_v2(token, sign, cuitRepresentada, idPersona))
            Catch ex As Exception
                Persistencia.EscribirLog("Error al Invocar el WsConstancia.getPersona_v2", ex.Message)
                Throw
            End Try
        End Function

    End Class
End Namespace
