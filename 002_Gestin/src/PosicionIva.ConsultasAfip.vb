' Runs AFIP queries and imports their results for the company whose CUIT is in Cuit. Each query
' handler clears Tag, calls ClaveFiscal with a numeric code, and then reads Tag. A non-empty Tag
' is a finished answer with nothing to import. Otherwise the handler checks whether a new zip
' appeared in the VEPs folder by comparing the newest matching file before and after the call, and
' passes it to an import routine; the manual buttons let the user pick that zip instead.
' HayAutomatismo decides whether messages are appended to MsgAutomatismo or shown on screen, and
' Label57 collects progress text. A separate button exports withholdings from the database through
' a temporary table named by UID.
Imports System.IO
Imports DAO

Partial Friend Class PosicionIva
    Inherits System.Windows.Forms.Form

    Public Sub BtnConsultar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnConsultar.Click
        ' The permission check gets the first four characters of the selected point-of-sale text
        ' as its last argument.
        If VerificoPermiso("VentasVenta", "A", "B", ToolTip1, sender, Strings.Left(CbPV.Text, 4)) Then
            ' Electronic invoicing must be enabled, with RECE equal to 1; otherwise the error goes
            ' to MsgAutomatismo when unattended, or to a tooltip when interactive.
            If RECE <> 1 Then
                If HayAutomatismo Then
                    MsgAutomatismo &= "Error: Debe activar la casilla 'Factura electrónica' en la pestaña 'Módulo ventas' en la Configuración de la empresa."
                Else
                    MuestraTooltip("Para usar esta función debe activar la casilla 'Factura electrónica' en la pestaña 'Módulo ventas' en la Configuración de la empresa.", sender, 0)
                End If
                Exit Sub
            End If
            If CbPV.Text = "" Then
                MuestraTooltip("Debe seleccionar un punto de venta para iniciar el proceso de importación.", sender, 1)
                Exit Sub
            End If
            ' The folder is created first because Directory.GetFiles in GetLastModifiedFile throws
            ' on a missing directory.
            If Not IO.Directory.Exists(MiEscPath & "\VEPs") Then
                IO.Directory.CreateDirectory(MiEscPath & "\VEPs")
            End If
            ' Records the path of the newest results zip before the download, so a new file can be
            ' detected afterwards by comparison.
            Dim MiLastModified As String = GetLastModifiedFile(MiEscPath & "\VEPs", "RESULTADOS*.zip")
            Cursor.Current = Cursors.WaitCursor
            Label57.Text = "Conectando con AFIP..."
            ' Tag is cleared so that only text set during ClaveFiscal counts as a result.
            Tag = ""
            ClaveFiscal(15)
            If Tag <> "" Then
                If HayAutomatismo Then
                    MsgAutomatismo &= "OK: " & Tag
                Else
                    MsgBox(Tag, vbInformation)
                    Label57.Text &= " Ok." & vbCrLf & Tag
                End If
            Else
                ' An unchanged newest path means no new zip was detected, so the user is asked to
                ' download it by hand and use the manual button.
                If MiLastModified = GetLastModifiedFile(MiEscPath & "\VEPs", "RESULTADOS*.zip") Then
                    If HayAutomatismo Then
                        MsgAutomatismo &= "ERROR: Falló el automatismo."
                    Else
                        MsgBox("Ha ocurrido un fallo en el automatismo. Baje usted mismo el archivo 'RESULTADOS_BUSQUEDA.zip' y luego presione el botón inferior para continuar con la importación.", vbExclamation)
                        Label57.Text &= " Error!" & vbCrLf & "Se produjo un error en el automatismo de importación."
                    End If
                    Exit Sub
                End If
                ' The newest file is looked up again rather than reused, since it is the file that
                ' just arrived.
                ProcesaResultadosBusqueda(GetLastModifiedFile(MiEscPath & "\VEPs", "RESULTADOS*.zip"))
            End If
        End If
    End Sub

    Public Sub BtnConsultarR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnConsultarR.Click
        If VerificoPermiso("ComprasCompra", "A", "B", ToolTip1, sender, "") Then
            If Not IO.Directory.Exists(MiEscPath & "\VEPs") Then
                IO.Directory.CreateDirectory(MiEscPath & "\VEPs")
            End If
            ' Earlier CSV and zip files for this CUIT (dashes removed) are deleted first, so a
            ' fresh download always changes the newest-file result; Dir with a wildcard returns
            ' the first match or "" and Kill accepts the same pattern.
            If Dir(MiEscPath & "\VEPs\comprobantes_consulta_csv_recibidos_*" & Replace(Cuit, "-", "") & "*(montos expresados en pesos).csv") <> "" Then
                Kill(MiEscPath & "\VEPs\comprobantes_consulta_csv_recibidos_*" & Replace(Cuit, "-", "") & "*(montos expresados en pesos).csv")
            End If
            If Dir(MiEscPath & "\VEPs\comprobantes_consulta_csv_recibidos_*" & Replace(Cuit, "-", "") & "*.zip") <> "" Then
                Kill(MiEscPath & "\VEPs\comprobantes_consulta_csv_recibidos_*" & Replace(Cuit, "-", "") & "*.zip")
            End If
            ' This snapshot pattern is not limited to the CUIT, so the before value may be another
            ' company's zip or "" when none remain.
            Dim MiLastModified As String = GetLastModifiedFile(MiEscPath & "\VEPs", "comprobantes_consulta_csv_recibidos_*.zip")
            Cursor.Current = Cursors.WaitCursor
            Label57.Text = "Conectando con AFIP..."
            Tag = ""
            ' Code 20 is the received-documents query; a non-empty Tag here is reported as no
            ' documents to import.
            ClaveFiscal(20)
            If Tag <> "" Then
                If HayAutomatismo Then
                    MsgAutomatismo &= "OK: No hay comprobantes a importar."
                Else
                    MsgBox("No hay comprobantes a importar.", vbInformation)
                    Label57.Text &= " Ok." & vbCrLf & "No hay comprobantes a importar."
                End If
            Else
                If MiLastModified = GetLastModifiedFile(MiEscPath & "\VEPs", "comprobantes_consulta_csv_recibidos_*.zip") Then
                    If HayAutomatismo Then
                        MsgAutomatismo &= "ERROR: Falló el automatismo."
                    Else
                        MsgBox("Ha ocurrido un fallo en el automatismo. Baje usted mismo el archivo desde 'Mis Comprobantes Recibidos' y luego presione el botón inferior para continuar con la importación.", vbExclamation)
                        Label57.Text &= " Error!" & vbCrLf & "Se produjo un error en el automatismo de importación."
                    End If
                    Exit Sub
                End If
                ProcesarImpoR(GetLastModifiedFile(MiEscPath & "\VEPs", "comprobantes_consulta_csv_recibidos_*.zip"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the full path of the matching file with the latest LastWriteTime. The strict
    ''' greater-than keeps the first file found on ties; for example, a at 10:00, b at 11:00 and c
    ''' at 11:00 gives b.
    ''' </summary>
    Private Function GetLastModifiedFile(dir As String, MiPatrón As String) As String
        'https://www.vbforums.com/showthread.php?607750-RESOLVED-How-do-I-get-the-latest-modified-file-in-a-folder
        Dim files As String() = IO.Directory.GetFiles(dir, MiPatrón)
        Dim lastModifiedFile As IO.FileInfo
        Dim lastSeen As Long = 0
        Dim lastWrite As DateTime = DateTime.MinValue

        For i As Integer = 0 To files.Length - 1 Step +1
            lastModifiedFile = New IO.FileInfo(files(i))
            If lastModifiedFile.LastWriteTime > lastWrite Then
                lastWrite = lastModifiedFile.LastWriteTime
                lastSeen = i
            End If
        Next
        ' With no matching files, lastSeen stays 0 and files(0) throws, which is caught and turned
        ' into "", the value callers treat as no file.
        Try
            Return files(lastSeen)
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Only checks the permission and that a point of sale is chosen; any result of ClaveFiscal(10)
    ''' is left to that routine.
    ''' </summary>
    Private Sub BtnFacturar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnFacturar.Click
        If VerificoPermiso("Otros", "M", "B", ToolTip1, sender, "") Then
            If CbPV.Text = "" Then
                MsgBox("Debe seleccionar un punto de venta para iniciar el proceso de facturación.", vbExclamation)
                Exit Sub
            End If
            Cursor.Current = Cursors.WaitCursor
            ClaveFiscal(10)
        End If
    End Sub

    ''' <summary>
    ''' Manual path for the sales results: the user picks a zip already on disk, which goes through
    ''' the same processing as the automatic download.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If VerificoPermiso("VentasVenta", "A", "B", ToolTip1, sender, "") Then
            If RECE <> 1 Then
                MuestraTooltip("Active la casilla 'Factura electrónica' en la pestaña 'Módulo ventas' en la Configuración de la empresa, para poder usar esta función.", sender, 0)
                Exit Sub
            End If
            Label57.Text = "Buscando archivo a procesar..."
            OpenFileDialog1.Title = "Seleccione un archivo 'RESULTADOS_BUSQUEDA' válido."
            OpenFileDialog1.InitialDirectory = MiEscPath & "\VEPs"
            ' The filter only lists zips whose names contain resultados_busqueda.
            OpenFileDialog1.Filter = "Archivos zip (*.zip)|*resultados_busqueda*.zip"
            OpenFileDialog1.FileName = ""
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                ProcesaResultadosBusqueda(OpenFileDialog1.FileName)
            Else
                Label57.Text &= " Error" & vbCrLf & "Proceso cancelado por el usuario!"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unpacks a results zip into MiRutaS, checks that its header belongs to this CUIT, and passes
    ''' the period it reads to ProcesarImpo.
    ''' </summary>
    Private Sub ProcesaResultadosBusqueda(myfile As String)
        Dim Periodo As Long
        ' Old CABECERA and DETALLE files are removed first, so a zip without them cannot pass the
        ' check below using files left from an earlier run.
        If Dir(MiRutaS & "\CABECERA.txt") <> "" Then Kill(MiRutaS & "\CABECERA.txt")
        If Dir(MiRutaS & "\DETALLE.txt") <> "" Then Kill(MiRutaS & "\DETALLE.txt")
        If myfile = "" Then
            If HayAutomatismo Then
                MsgAutomatismo &= "ERROR: No se pudo encontrar un archivo con datos válidos."
            Else
                Label57.Text &= " Error" & vbCrLf & "No se pudo encontrar un archivo con datos válidos."
                MsgBox("Error: No se pudo encontrar un archivo con datos válidos.", vbCritical)
            End If
            Exit Sub
        End If
        Try
            Dim z As New ICSharpCode.SharpZipLib.Zip.FastZip
            ' An empty filter makes FastZip extract every entry into MiRutaS.
            z.ExtractZip(myfile, MiRutaS & "\", "")
            z = Nothing
        Catch ex As Exception
            If HayAutomatismo Then
                MsgAutomatismo &= "ERROR: No se pudo descompactar el archivo '" & myfile & "'. " & ex.Message
            Else
                Label57.Text &= " Error" & vbCrLf & "No se pudo descompactar el archivo '" & myfile & "'."
                MsgBox("Error: No se pudo descompactar el archivo '" & myfile & "'. " & ex.Message, vbCritical)
            End If
            Exit Sub
        End Try
        If Dir(MiRutaS & "\CABECERA.txt") = "" Then
            If HayAutomatismo Then
                MsgAutomatismo &= "ERROR: " & myfile & "' no contiene los archivos necesarios para completar el proceso."
            Else
                Label57.Text &= " Error" & vbCrLf & myfile & "' no contiene los archivos necesarios para completar el proceso."
                MsgBox("El archivo '" & myfile & "' no contiene los archivos necesarios para completar el proceso.", vbCritical)
            End If
            Exit Sub
        End If
        ' The whole header file is read into memory with UTF-7 decoding before it is parsed.
        Dim sr As New IO.StreamReader(MiRutaS & "\CABECERA.txt", System.Text.Encoding.UTF7)
        Dim texto As String
        Dim array As New ArrayList
        Do
            texto = sr.ReadLine()
            If Not texto Is Nothing Then
                array.Add(texto)
            End If
        Loop Until texto Is Nothing
        sr.Close()
        For Each texto In array
            ' Only lines starting with "2" are used; Mid is 1-based, so the CUIT is the 11
            ' characters from column 46 and the period the 8 characters from column 21. Any line
            ' with a foreign CUIT aborts the import; with several matching lines, the last line's
            ' period wins.
            If Strings.Left(texto, 1) = "2" Then
                'Obtengo el CUIT y periodo de la CABECERA 1
                If Mid(texto, 46, 11) <> Replace(Cuit, "-", "") Then
                    If HayAutomatismo Then
                        MsgAutomatismo &= "ERROR: El archivo bajado pertenece a otro contribuyente (" & Mid(texto, 46, 11) & ")."
                    Else
                        Label57.Text &= " Error" & vbCrLf & "El archivo pertenece a otro contribuyente (" & Mid(texto, 46, 11) & ")."
                        MsgBox("El archivo bajado pertenece a otro contribuyente (" & Mid(texto, 46, 11) & ").", vbCritical)
                    End If
                    Exit Sub
                End If
                ' The text is converted through Decimal into the Long, so non-numeric text there
                ' throws. If no line starts with "2", Periodo stays 0 and ProcesarImpo receives 0.
                Periodo = CDec(Mid(texto, 21, 8))
            End If
        Next
        sr.Dispose()
        ProcesarImpo(Periodo)
    End Sub


    ''' <summary>
    ''' Manual path for received documents: the chosen zip goes to ProcesarImpoR as in
    ''' BtnConsultarR_Click.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If VerificoPermiso("ComprasCompra", "A", "B", ToolTip1, sender, "") Then
            Label57.Text = "Buscando archivo a procesar..."
            OpenFileDialog1.InitialDirectory = MiEscPath & "\VEPs"
            OpenFileDialog1.Title = "Seleccione un archivo 'Mis Comprobantes Recibidos' válido."
            ' Unlike the automatic snapshot, this filter lists only zips whose names contain the
            ' current CUIT without dashes.
            OpenFileDialog1.Filter = "Archivos zip (*.zip)|*comprobantes_consulta_csv_recibidos_*" & Replace(Cuit, "-", "") & "*.zip"
            OpenFileDialog1.FileName = ""
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                ProcesarImpoR(OpenFileDialog1.FileName)
            Else
                Label57.Text &= " Error" & vbCrLf & "Proceso cancelado por el usuario!"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Issued-documents query; it follows the same delete, snapshot, ClaveFiscal and compare steps
    ''' as BtnConsultarR_Click, using code 21 and the emitidos file names.
    ''' </summary>
    Public Sub BtnConsultarE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConsultarE.Click
        If VerificoPermiso("VentasVenta", "A", "B", ToolTip1, sender, "DENIEGA") Then
            If RECE <> 1 Then
                If HayAutomatismo Then
                    MsgAutomatismo &= "Error: Debe activar la casilla 'Factura electrónica' en la pestaña 'Módulo ventas' en la Configuración de la empresa."
                Else
                    MuestraTooltip("Para usar esta función debe activar la casilla 'Factura electrónica' en la pestaña 'Módulo ventas' en la Configuración de la empresa.", sender, 0)
                End If
                Exit Sub
            End If
            If Not HayAutomatismo Then
                ' The warning is shown only in interactive use and defaults to No, so pressing
                ' Enter cancels.
                If MsgBox("Esta opción NO IMPORTA el detalle de cada comprobante. Utilice preferentemente la opción 'Comprobantes en línea' (botón superior)." & vbCrLf & vbCrLf & "¿Desea realmente continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
            End If
            If Not Directory.Exists(MiEscPath & "\VEPs") Then
                Directory.CreateDirectory(MiEscPath & "\VEPs")
            End If
            If Dir(MiEscPath & "\VEPs\comprobantes_consulta_csv_emitidos_*" & Replace(Cuit, "-", "") & "*(montos expresados en pesos).csv") <> "" Then
                Kill(MiEscPath & "\VEPs\comprobantes_consulta_csv_emitidos_*" & Replace(Cuit, "-", "") & "*(montos expresados en pesos).csv")
            End If
            If Dir(MiEscPath & "\VEPs\comprobantes_consulta_csv_emitidos_*" & Replace(Cuit, "-", "") & "*.zip") <> "" Then
                Kill(MiEscPath & "\VEPs\comprobantes_consulta_csv_emitidos_*" & Replace(Cuit, "-", "") & "*.zip")
            End If
            Dim MiLastModified As String = GetLastModifiedFile(MiEscPath & "\VEPs", "comprobantes_consulta_csv_emitidos_*.zip")
            Cursor.Current = Cursors.WaitCursor
            Label57.Text = "Conectando con AFIP..."
            Tag = ""
            ' Code 21 is the issued-documents query; a non-empty Tag means nothing to import.
            ClaveFiscal(21)
            If Tag <> "" Then
                If HayAutomatismo Then
                    MsgAutomatismo &= "OK: No hay comprobantes a importar."
                Else
                    MsgBox("No hay comprobantes a importar.", vbInformation)
                    Label57.Text &= " Ok." & vbCrLf & "No hay comprobantes a importar."
                End If
            Else
                ' As in the other handlers, an unchanged newest path means the download was not
                ' detected and the import stops.
                If MiLastModified = GetLastModifiedFile(MiEscPath & "\VEPs", "comprobantes_consulta_csv_emitidos_*.zip") Then
                    If HayAutomatismo Then
                        MsgAutomatismo &= "ERROR: Falló el automatismo."
                    Else
                        MsgBox("Ha ocurrido un fallo en el automatismo. Baje usted mismo el archivo 'Mis Comprobantes Emitidos - CUIT " & Replace(Cuit, "-", "") & ".csv' y luego presione el botón inferior para continuar con la importación.", vbExclamation)
                        Label57.Text &= " Error!" & vbCrLf & "Se produjo un error en el automatismo de importación."
                    End If
                    Exit Sub
                End If
                ProcesarImpoE(GetLastModifiedFile(MiEscPath & "\VEPs", "comprobantes_consulta_csv_emitidos_*.zip"))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Builds a withholdings text export for month Controlm and year Controla from payments joined
    ''' to known CUITs.
    ''' </summary>
    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs) Handles Button18.Click
        Cursor.Current = Cursors.WaitCursor
        Dim base As Database
        base = ConectarBD(MiRuta)
        Try
        If CbSuc.SelectedIndex = 0 Then
            ' Groups by payment order and date, so each row is one payment order. The rate is the
            ' percentage of total ibrutos over total neto, rounded to 2 places, and the base is
            ' withholding divided by rate times 100; for example, ibrutos 30 and neto 1000 give
            ' rate 3 and base 1000. The placeholder CUIT and CUITs that are not 13 characters long
            ' are excluded.
            base.Execute("Select max(" & MNube & "CPagos.cuit) as MiCuit, cstr(fecha_pago) as MiFechaRet, min(numero) as MiNumero, cstr(sum(ibrutos)) as MiRet, cstr(round(sum(ibrutos)/sum(" & MNube & "CPagos.neto)*100,2)) as MiAlicuota, cstr(MiRet/MiAlicuota*100) as MiBase into " & UID & " from " & MNube & "CPagos, " & MNube & "CCuit where " & MNube & "CPagos.cuit=" & MNube & "CCuit.cuit and month(fecha_pago)=" & Controlm & " and year(fecha_pago)=" & Controla & " and " & MNube & "CPagos.cuit<>'00-00000000-0' and len(trim(" & MNube & "CPagos.cuit))=13 group by num_op, fecha_pago order by num_op")
        Else
            base.Execute("Select max(" & MNube & "CPagos.cuit) as MiCuit, cstr(fecha_pago) as MiFechaRet, min(numero) as MiNumero, cstr(sum(ibrutos)) as MiRet, cstr(round(sum(ibrutos)/sum(" & MNube & "CPagos.neto)*100,2)) as MiAlicuota, cstr(MiRet/MiAlicuota*100) as MiBase into " & UID & " from " & MNube & "CPagos, " & MNube & "CCuit where " & MNube & "CPagos.cuit=" & MNube & "CCuit.cuit and month(fecha_pago)=" & Controlm & " and year(fecha_pago)=" & Controla & " and " & MNube & "CPagos.cuit<>'00-00000000-0' and len(trim(" & MNube & "CPagos.cuit))=13 group by num_op, fecha_pago order by num_op")
        End If
        ' The amounts were stored as text with cstr, so zero withholdings are filtered by
        ' comparing with the string '0'. ArmaTXT then runs on each exported column before the line
        ' is assembled.
        Dim RSP As Recordset = base.OpenRecordset("Select * from " & UID & " where MiRet<>'0'")
        ArmaTXT(RSP, "MiCuit", -1, "", "", "", False, 11, "")
        ArmaTXT(RSP, "MiNumero", -1, "", "", "", True, 12, "")
        ArmaTXT(RSP, "MiRet", 2, ".", "", "", False, 0, "")
        ArmaTXT(RSP, "MiAlicuota", 2, ".", "", "", False, 0, "")
        ArmaTXT(RSP, "MiBase", 2, ".", "", "", False, 0, "")
        RSP.Close()
        ' Each row becomes one comma-separated line: a fixed prefix, then number, CUIT, date,
        ' base, rate and withholding, then a fixed suffix. MiFechaRet is text, so the ordering is
        ' by its string form.
        RSP = base.OpenRecordset("Select '00001,1,1,'  +  MiNumero+','  +  MiCuit+','  +  MiFechaRet+','  +  MiBase+','  +  MiAlicuota+','  +  MiRet+','  +  '101,913'  as exporta, '' as exporta2 from " & UID & " where MiRet<>'0' order by MiFechaRet", RecordsetTypeEnum.dbOpenForwardOnly)
        ' The export file name carries the CUIT without dashes and Controli.
        Exporta("Sircar_Ret_" & Replace(Cuit, "-", "") & "_" & Controli, RSP, "", True, False)
        RSP.Close()
        Finally
            ' The temporary table is dropped in Finally so the next SELECT INTO can create it
            ' again; a failed drop is ignored, as when the query never created the table.
            Try
                base.Execute("Drop table " & UID)
            Catch
            End Try
            base.Close()
        End Try
    End Sub
End Class
