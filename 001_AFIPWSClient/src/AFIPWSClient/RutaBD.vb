Namespace AFIPWSClient
    ''' <summary>
    ''' Path of the Access file (DBAfipWS.mdb) that Persistencia opens; each Servicio entry point sets
    ''' it first.
    ''' </summary>
    Friend Module Globales
        Friend RutaBD As String
    End Module
End Namespace
