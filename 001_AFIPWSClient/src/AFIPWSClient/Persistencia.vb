' Writes audit rows to an Access database through DAO and reads stored access tickets back from
' it, using the path in RutaBD that each Servicio method sets before any call. Each Friend method
' builds one SQL statement by concatenation and hands it to Persistir or LeerBD; most text values
' are escaped through SqlTexto. Persistir and LeerBD each open their own engine and database and
' close them before returning, so no connection lasts between calls.
Imports DAO

Namespace AFIPWSClient
    Friend Class Persistencia

#Region "Constantes"
#End Region

#Region "Rutinas Internas"

        ''' <summary>
        ''' The title is escaped by doubling apostrophes, but apostrophes in the description become
        ''' backticks, so a description such as it's is stored as it`s. Servicio calls this for an
        ''' unreachable server, a number gap and an earlier authorization.
        ''' </summary>
        Friend Shared Sub EscribirLog(ByVal titulo As String, ByVal descripcion As String)
            'Grabamos el error
            Persistir("Insert INTO logsGetCAE (titulo, descripcion) VALUES ('" & SqlTexto(titulo) & "','" & Replace(descripcion, "'", "`") & "')")
        End Sub

        Friend Shared Sub RegistrarValoresSolicitudCAE(ByVal sign As String, ByVal token As String, ByVal cuit As String, _
                                   ByVal puntoVenta As Integer, ByVal tipoComprobante As Integer, _
                                   ByVal cbteDesde As Long, ByVal cbteHasta As Long, _
                                   ByVal cbteFecha As String)
            ' Numbers are concatenated without quotes and text is escaped and quoted, so
            ' puntoVenta 3 and cbteFecha YYYYMMDD end up as ,3, and 'YYYYMMDD' in the VALUES list.
            Persistir("Insert INTO valoresSolicitudCAE (sign, token, cuit, puntoVenta, tipoComprobante, cbteDesde, cbteHasta, cbteFecha) VALUES ('" _
                     & SqlTexto(sign) & "','" & SqlTexto(token) & "','" & SqlTexto(cuit) & "'," & puntoVenta & "," & tipoComprobante & "," & cbteDesde & "," & cbteHasta & ",'" & SqlTexto(cbteFecha) & "')")
        End Sub


        Friend Shared Sub RegistrarValoresRespuestaCAE(ByVal CAE As String, ByVal fechaVtoCAE As String)
            ' Nothing or empty becomes an empty string first, so a reply without a CAE still
            ' inserts a row holding two empty strings.
            If String.IsNullOrEmpty(CAE) Then CAE = ""
            If String.IsNullOrEmpty(fechaVtoCAE) Then fechaVtoCAE = ""
            Persistir("Insert INTO valoresRespuestaCAE (CAE, fechaVtoCAE) VALUES ('" _
                     & SqlTexto(CAE) & "','" & SqlTexto(fechaVtoCAE) & "')")
        End Sub

        ''' <summary>
        ''' Writes one row per code, pairing errorCode(i) with errorDesc(i), so errorDesc needs at
        ''' least as many entries as errorCode. A Nothing or empty errorCode writes no rows.
        ''' </summary>
        Friend Shared Sub RegistrarValoresRespuestaCAEError(ByVal errorCode As Integer(), ByVal errorDesc As String())
            If Not errorCode Is Nothing Then
                Dim c As Integer = errorCode.Length
                For i As Integer = 0 To c - 1
                    Persistir("Insert INTO valoresRespuestaCAEError (errorCode, errorDesc) VALUES (" & errorCode(i).ToString & ",'" & SqlTexto(errorDesc(i)) & "')")
                Next
            End If
        End Sub

        Friend Shared Sub RegistrarValoresRespuestaCAEExError(ByVal errorCode As Integer, ByVal errorDesc As String)
            ' Zero means no error, which matches SolicitarCAEExpResponse leaving codes at 0 when
            ' the reply has no FEXErr, so nothing is written in that case.
            If Not errorCode = 0 Then
                Persistir("Insert INTO valoresRespuestaCAEError (errorCode, errorDesc) VALUES (" & errorCode.ToString & ",'" & SqlTexto(errorDesc) & "')")
            End If
        End Sub

#Region "Tickets de Acceso"


        Friend Shared Sub RegistrarTicketRequerimientoAcceso(ByVal ticket As String)
            Persistir("Insert INTO ticketReqAcceso (ticketReqAcceso) VALUES ('" & SqlTexto(ticket) & "')")
        End Sub

        Friend Shared Sub RegistrarTicketAcceso(ByVal ticket As String)
            Persistir("Insert INTO ticketAcceso (ticketAcceso) VALUES ('" & SqlTexto(ticket) & "')")
        End Sub

        Friend Shared Sub RegistrarValoresTicketAcceso(ByVal uniqueId As UInteger, ByVal generationTime As String, ByVal expirationTime As String, ByVal service As String, ByVal token As String, ByVal sign As String)
            ' uniqueId goes in unquoted as a number, and the other five values are escaped and
            ' quoted.
            Persistir("Insert INTO ticketAccesoValores (uniqueId, generationTime, expirationTime, service, token, sign) VALUES (" _
                    & uniqueId & ", '" & SqlTexto(generationTime) & "', '" & SqlTexto(expirationTime) & "', '" & SqlTexto(service) & "','" & SqlTexto(token) & "','" & SqlTexto(sign) & "')")
        End Sub

        Friend Shared Function ObtenerTicketAcceso(ByVal MiServicio As String) As DataTable
            Dim us As DataTable
            ' TOP 1 with ORDER BY id DESC returns the row with the highest id for this service.
            ' LeerBD reads exactly six fields by position, so this SELECT list must keep six
            ' columns.
            Dim queryString As String = "SELECT TOP 1 uniqueId, generationTime, expirationTime, sign, token, service FROM ticketAccesoValores where service='" & SqlTexto(MiServicio) & "' ORDER BY id DESC"
            ' LeerBD returns Nothing when no ticket has been stored for the service, and that
            ' Nothing is passed on unchanged.
            us = LeerBD(queryString)
            Return us
        End Function

#End Region
#End Region

#Region "Rutinas de Acceso a Lectura/Escritura de BD"
        ''' <summary>
        ''' Doubling each apostrophe keeps it inside a quoted SQL literal; for example, it's becomes
        ''' it''s.
        ''' </summary>
        Private Shared Function SqlTexto(ByVal valor As String) As String
            Return Replace(valor, "'", "''")
        End Function

        ''' <summary>
        ''' Each statement gets a fresh DBEngine and database. Close sits in Finally, so a failing
        ''' Execute still releases the file and its exception reaches the caller. If OpenDatabase
        ''' fails, nothing was opened and that error propagates.
        ''' </summary>
        Private Shared Sub Persistir(ByVal queryString As String)
            Dim db As DAO.Database
            Dim dbEngine As DAO.DBEngine = New DAO.DBEngineClass
            db = dbEngine.OpenDatabase(RutaBD)
            Try
                db.Execute(queryString)
            Finally
                db.Close()
            End Try
        End Sub

        Private Shared Function LeerBD(ByVal queryString As String) As DataTable
            Dim dbEngine As DAO.DBEngine = New DAO.DBEngineClass
            Dim db As DAO.Database = dbEngine.OpenDatabase(RutaBD)
            Dim myDataSet As New DataTable
            Dim rs As DAO.Recordset = Nothing
            Try
            rs = db.OpenRecordset(queryString)
            Dim rowNew As DataRow
            ' Column names come from the first six fields in proper case, so uniqueId becomes
            ' Uniqueid and expirationTime becomes Expirationtime. Every column is typed as String,
            ' and a query with fewer than six fields fails here.
            myDataSet.Columns.Add(StrConv(rs.Fields(0).Name, vbProperCase), System.Type.GetType("System.String"))
            myDataSet.Columns.Add(StrConv(rs.Fields(1).Name, vbProperCase), System.Type.GetType("System.String"))
            myDataSet.Columns.Add(StrConv(rs.Fields(2).Name, vbProperCase), System.Type.GetType("System.String"))
            myDataSet.Columns.Add(StrConv(rs.Fields(3).Name, vbProperCase), System.Type.GetType("System.String"))
            myDataSet.Columns.Add(StrConv(rs.Fields(4).Name, vbProperCase), System.Type.GetType("System.String"))
            myDataSet.Columns.Add(StrConv(rs.Fields(5).Name, vbProperCase), System.Type.GetType("System.String"))
            rowNew = myDataSet.NewRow()
            ' Only the first row is copied. An empty recordset returns Nothing rather than an
            ' empty table, so callers must test for Nothing.
            If Not rs.EOF Then
                rowNew(0) = rs.Fields(0).Value
                rowNew(1) = rs.Fields(1).Value
                rowNew(2) = rs.Fields(2).Value
                rowNew(3) = rs.Fields(3).Value
                rowNew(4) = rs.Fields(4).Value
                rowNew(5) = rs.Fields(5).Value
                myDataSet.Rows.Add(rowNew)
                LeerBD = myDataSet
            Else
                LeerBD = Nothing
            End If
            Finally
                ' rs is still Nothing if OpenRecordset throws, hence the check before closing it.
                If rs IsNot Nothing Then rs.Close()
                db.Close()
            End Try
        End Function

#End Region

    End Class
End Namespace
