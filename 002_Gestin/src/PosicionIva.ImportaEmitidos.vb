Imports Microsoft.VisualBasic.FileIO
Imports ICSharpCode.SharpZipLib.Zip

Partial Friend Class PosicionIva
    Inherits System.Windows.Forms.Form

    'Importa a ventas (sin detalle) el archivo 'Mis Comprobantes Emitidos', hermano de ProcesarImpoR.
    Private Sub ProcesarImpoE(ByVal MiFile As String)
        Dim Aux1 As Decimal, TipoC, Numer, MiCuit, Nombre, CodMon, Imput, Sucur, Vende2 As String, Signo, Rg, Mib, YaEst As Long, Cotiz, Neto, Iva As Double
        Dim Errores As String = "", Aux26 As String, MiBase As DAO.Database, Rs As DAO.Recordset, Rs2 As DAO.Recordset
        ' Blank or whitespace-only cells count as 0; anything else goes through CDbl.
        Dim Num = Function(s As String) If(Trim(s) = "", 0, CDbl(s))

        If MiFile = "" Then
            If HayAutomatismo Then MsgAutomatismo &= "ERROR: No se pudo encontrar un archivo con datos válidos." Else Label57.Text &= " Error" & vbCrLf & "No se pudo encontrar un archivo con datos válidos." : MsgBox("Error: No se pudo encontrar un archivo con datos válidos.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Try
            ' The archive is extracted into the VEPs folder under MiEscPath. The CSV name is then
            ' built from the zip name, so "X.zip" becomes "X (montos expresados en pesos).csv".
            Dim fz = New FastZip : fz.ExtractZip(MiFile, MiEscPath & "\VEPs\", "") : fz = Nothing
            MiFile = Replace(MiFile, ".zip", " (montos expresados en pesos).csv")
        Catch ex As Exception
            If HayAutomatismo Then MsgAutomatismo &= "ERROR: No se pudo descompactar el archivo '" & MiFile & "'. " & ex.Message Else Label57.Text &= " Error" & vbCrLf & "No se pudo descompactar el archivo '" & MiFile & "'." : MsgBox("Error: No se pudo descompactar el archivo '" & MiFile & "'. " & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        Label57.Text &= " Ok!" & vbCrLf & "Procesando archivo de comprobantes..."

        MiBase = ConectarBD(MiRuta)
        ' The first active seller by code becomes the default seller for customers that have none.
        Rs = MiBase.OpenRecordset("Select * from VVende where usa=1 order by codigo", 4)
        Vende2 = Rs.Fields("codigo").Value : Rs.Close()
        If Not HayAutomatismo Then
            ' Switching TopMost on and off brings the form to the front before the confirmation
            ' box.
            TopMost = True : TopMost = False
            If MsgBox("Los comprobantes a procesar serán imputados:" & vbCr & " - en 'Cuenta Corriente'." & vbCrLf & vbCrLf & "¿Desea realmente continuar?", MsgBoxStyle.Exclamation + vbYesNo) <> MsgBoxResult.Yes Then
                MiBase.Close() : Label57.Text &= " Error" & vbCrLf & "Proceso cancelado por el usuario!" : Exit Sub
            End If
        End If
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        Using MyReader As New TextFieldParser(MiFile)
            MyReader.TextFieldType = FieldType.Delimited : MyReader.SetDelimiters(";")
            Do While Not MyReader.EndOfData
                Dim currentRow = MyReader.ReadFields()
                ' Header rows are skipped before Rg is incremented, so Rg counts data rows only.
                If Strings.Left(currentRow(0), 5) = "Fecha" Then Continue Do
                Rg += 1
                ' The period is characters 1–4 of the date field followed by characters 6–7,
                ' skipping the separator at position 5.
                Aux1 = Strings.Left(currentRow(0), 4) & Mid(currentRow(0), 6, 2)
                ' For example, a type cell "6 - Factura" gives "6 -". Stripping dashes and spaces
                ' leaves "6", and padding makes it "006".
                TipoC = Strings.Right("00" & Replace(Replace(Strings.Left(currentRow(1), 3), "-", ""), " ", ""), 3)
                ' The point of sale is padded to 4 digits and the number to 8, so "2" and "15"
                ' give "0002-00000015".
                Numer = Strings.Right("0000" & currentRow(2), 4) & "-" & Strings.Right("00000000" & currentRow(3), 8)
                ' TipoC is always three characters, so the search can only match a whole code in
                ' the list. Listed types get sign -1.
                Signo = If(InStr("'003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'", TipoC) > 0, -1, 1)
                ' An 11-character CUIT is split 2-8-1 with dashes. Any other value is padded to 8
                ' digits between "  -" and "- ", which marks the customer as CF at creation.
                MiCuit = If(Len(currentRow(7)) = 11, Strings.Left(currentRow(7), 2) & "-" & Mid(currentRow(7), 3, 8) & "-" & Strings.Right(currentRow(7), 1), "  -" & Strings.Right("00000000" & currentRow(7), 8) & "- ")
                Nombre = Replace(Strings.Left(currentRow(8), 60), Chr(34), "`")
                Cotiz = Num(currentRow(9))
                ' Tipos B y C: el IVA no se discrimina.
                If InStr("'006','007','008','009','011','012','013','015','018','040','041','061','064','080','082','083','110','111','113','114','116','117','206','207','208','211','212','213'", TipoC) > 0 Then
                    ' Only column 14 is taken from the total, so a total of 121 with 0 in column
                    ' 14 gives a Neto of 121.
                    Neto = Num(currentRow(16)) - Num(currentRow(14)) : Iva = 0
                Else
                    ' For example, a total of 121, VAT of 21 and 0 in column 14 gives Neto 100 and
                    ' Iva 21.
                    Neto = Num(currentRow(16)) - Num(currentRow(15)) - Num(currentRow(14)) : Iva = Num(currentRow(15))
                End If

                ' Rs stays open and receives the new row later, so every skip after this point
                ' must close it.
                Rs = AbreConParametros(MiBase, "Select * from " & MNube & "VVentas where tipo_compr=p0 and numero=p1", TipoC, Numer)
                If Not Rs.EOF Then
                    Errores &= "Ok: El comprobante '" & TipoC & "' Nº " & Numer & " ya se encuentra registrado." & vbCrLf : YaEst += 1 : Rs.Close() : Continue Do
                ElseIf CierreIVA >= Aux1 And Not Super Then
                    Errores &= "Error: El comprobante '" & TipoC & "' Nº " & Numer & " pertenece a un período cerrado." & vbCrLf : Rs.Close() : Continue Do
                End If
                ' The point of sale is the first four characters of Numer. It must exist for this
                ' voucher type and carry an imputacion.
                Rs2 = AbreConParametros(MiBase, "Select * from VPVtas where codigo=p0 and TipoComp=p1 and usa=1", Strings.Left(Numer, 4), TipoC)
                If Rs2.EOF OrElse NulltoNada(Rs2.Fields("imputacion").Value) = "" Then
                    Errores &= "Error: Debe definir el punto de venta '" & Strings.Left(Numer, 4) & "' con su imputación para registrar el comprobante '" & TipoC & "' Nº " & Numer & "." & vbCrLf : Rs2.Close() : Rs.Close() : Continue Do
                End If
                Imput = Rs2.Fields("imputacion").Value : Sucur = NulltoNada(Rs2.Fields("sucursal").Value) : Rs2.Close()
                If Sucur = "" Then
                    Rs2 = MiBase.OpenRecordset("Select * from FSucurs where usa=1", 4)
                    ' MoveLast followed by MoveFirst makes RecordCount reflect every row. The lone
                    ' active branch is used only when exactly one exists.
                    If Not Rs2.EOF Then Rs2.MoveLast() : Rs2.MoveFirst()
                    If Rs2.RecordCount = 1 Then Sucur = Rs2.Fields("codigo").Value
                    Rs2.Close()
                    If Sucur = "" Then Errores &= "Error: El punto de venta '" & Strings.Left(Numer, 4) & "' no tiene asignada una 'Sucursal'. No se pudo registrar el comprobante '" & TipoC & "' Nº " & Numer & "." & vbCrLf : Rs.Close() : Continue Do
                End If
                ' The currency in column 10 is matched to a VMonedas code by name, and the first
                ' match wins. Any other currency code rejects the row.
                Select Case currentRow(10)
                    Case "$", "PES" : Rs2 = MiBase.OpenRecordset("Select Codigo from VMonedas where instr(nombre,'eso')>0 or nombre='$'", 4)
                    Case "USD", "DOL" : Rs2 = MiBase.OpenRecordset("Select Codigo from VMonedas where instr(nombre,'U$S')>0 or instr(nombre,'olar')>0 or instr(nombre,'ólar')>0", 4)
                    Case Else : Rs2 = Nothing
                End Select
                CodMon = ""
                If Rs2 IsNot Nothing Then If Not Rs2.EOF Then CodMon = Rs2.Fields(0).Value
                If Rs2 IsNot Nothing Then Rs2.Close()
                If CodMon = "" Then Errores &= "Error: El comprobante '" & TipoC & "' Nº " & Numer & " no tiene una moneda '" & currentRow(10) & "' registrada en este sistema." & vbCrLf : Rs.Close() : Continue Do

                Rs2 = AbreConParametros(MiBase, "Select * from " & MNube & "VCuit where cuit=p0", MiCuit)
                If Rs2.EOF Then
                    ' A missing customer is created with the first price list by code and zero
                    ' recargo and percib.
                    Rs2.AddNew() : Rs2.Fields("CUIT").Value = MiCuit : Rs2.Fields("Proveedor").Value = Nombre : Rs2.Fields("Tipo_prove").Value = If(Strings.Left(MiCuit, 3) = "  -", "CF", "RI")
                    Dim RsL As DAO.Recordset = MiBase.OpenRecordset("Select * from " & MNube & "VLista order by codigo", 4)
                    Rs2.Fields("lista").Value = RsL.Fields("codigo").Value : RsL.Close()
                    Rs2.Fields("recargo").Value = 0 : Rs2.Fields("percib").Value = 0 : Rs2.Update(1, 0)
                    ' The customer is reopened so that Rs2 points at a record when vende is read
                    ' below.
                    Rs2.Close() : Rs2 = AbreConParametros(MiBase, "Select * from " & MNube & "VCuit where cuit=p0", MiCuit)
                End If

                Rs.AddNew() : Rs.Fields("subdiario").Value = Aux1 : Rs.Fields("dia").Value = CDate(currentRow(0)) : Rs.Fields("tipo_compr").Value = TipoC : Rs.Fields("numero").Value = Numer
                Rs.Fields("cuit").Value = MiCuit : Rs.Fields("Proveedor").Value = Nombre
                ' Amounts are scaled by Signo and Cotiz. A listed type with a total of 121 at rate
                ' 1 stores Bruto -121, and column 14 goes to Otros_perc.
                Rs.Fields("Bruto").Value = Num(currentRow(16)) * Signo * Cotiz : Rs.Fields("Neto").Value = Neto * Signo * Cotiz : Rs.Fields("Iva_RI").Value = Iva * Signo * Cotiz
                Rs.Fields("Iva_perc").Value = 0 : Rs.Fields("Ib_perc").Value = 0 : Rs.Fields("Gcia_perc").Value = 0 : Rs.Fields("Otros_perc").Value = Num(currentRow(14)) * Signo * Cotiz
                ' The customer's own seller is used when present, otherwise Vende2.
                Rs.Fields("imputacion").Value = Imput : Rs.Fields("sucursal").Value = Sucur : Rs.Fields("vende").Value = If(NulltoNada(Rs2.Fields("vende").Value) = "", Vende2, Rs2.Fields("vende").Value)
                Rs.Fields("cuotas").Value = 1 : Rs.Fields("gracia").Value = 0 : Rs.Fields("lapso").Value = 0 : Rs.Fields("moneda").Value = CodMon : Rs.Fields("cae").Value = currentRow(5)
                Rs.Update(1, 0) : Rs2.Close() : Rs.Close() : Mib += 1
                Errores &= "Ok: Se registró comprobante '" & TipoC & "' Nº " & Numer & " de " & Nombre & "." & vbCrLf
            Loop
        End Using

        ' The remainder counts rows that were neither imported nor already present. For example,
        ' 10 rows with 7 imported and 2 existing leave 1 error.
        MiBase.Close() : Aux26 = Mib & " comprobantes importados." & vbCrLf & IIf(YaEst > 0, YaEst & " comprobantes previamente registrados." & vbCrLf, "") & Rg - Mib - YaEst & " comprobantes con errores o rechazados."
        Label57.Text &= " Ok!" & vbCrLf & Errores & vbCrLf & Aux26
        If HayAutomatismo Then
            ' In automated mode the full log is appended only when some row failed.
            MsgAutomatismo &= IIf(Rg - Mib - YaEst <> 0, "ERROR: " & Aux26 & " " & Errores, "OK: " & Aux26)
        ElseIf Rg - Mib - YaEst <> 0 Then
            ' Interactively, the log can be printed whenever any row failed.
            If MsgBox(Aux26 & vbCrLf + vbCrLf + "¿Desea imprimir el reporte de errores?", MsgBoxStyle.Exclamation + vbYesNo) = MsgBoxResult.Yes Then ImprimeRep("Reporte de errores de importación 'Mis Comprobantes Emitidos' " & Controlt & " (" & Usuario & ")", "ReportErrores.rdlc", Nothing, True, True, Errores, "", "", 0, 0, Me, Controlt, "", "", "", Usuario, "", True, "")
        Else
            MsgBox(Aux26, MsgBoxStyle.Information)
        End If
    End Sub

    'Exporta la declaración jurada de retenciones de IIBB practicadas del período (archivo 'ddjjrdet') a la carpeta elegida.
    Private Sub CommandExporta2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandExporta2.Click
        ' The starting folder is the saved ExpRuta setting, falling back to MiRutaS.
        Dim fb As New FolderBrowserDialog With {.Description = "Seleccione la carpeta de destino de los datos:", .SelectedPath = GetSetting("EC Gestión" & NroEmpresa, "Settings", "ExpRuta", MiRutaS)}
        If fb.ShowDialog() = DialogResult.OK AndAlso Controles(fb.SelectedPath, True) Then
            Cursor.Current = Cursors.WaitCursor
            Dim Db As DAO.Database = ConectarBD(MiRuta)
            ' The query builds one line per num_op and payment date with non-zero ibrutos. It
            ' joins cuit, date, first number, net and ibrutos with ';'. The empty exporta2 column
            ' satisfies the second field Exporta reads when Coma is False.
            Dim Rs As DAO.Recordset = AbreConParametros(Db, "Select max(" & MNube & "CPagos.cuit)+';'+cstr(fecha_pago)+';'+min(numero)+';'+format(sum(" & MNube & "CPagos.neto),'Fixed')+';'+format(sum(ibrutos),'Fixed') as exporta, '' as exporta2 from " & MNube & "CPagos " _
                & "where month(fecha_pago)=p0 and year(fecha_pago)=p1 group by num_op, fecha_pago having sum(ibrutos)<>0 order by num_op", Controlm, Controla)
            ' With Coma True, Exporta writes only the first field as it is. For this file name it
            ' also adds a trailing blank line.
            Exporta("ddjjrdet", Rs, fb.SelectedPath, True, False)
            Rs.Close() : Db.Close()
        End If
        fb.Dispose()
    End Sub

    'Abre como dynaset una consulta cuyos valores van como parámetros p0, p1...
    Private Function AbreConParametros(ByVal Db As DAO.Database, ByVal Sql As String, ByVal ParamArray Valores() As Object) As DAO.Recordset
        Dim Decl As String = ""
        ' Strings are declared Text(255) and every other value Double, so ("A", 5) gives "p0
        ' Text(255), p1 Double". Parameter names follow argument order, and p0, p1… must appear in
        ' Sql.
        For N As Integer = 0 To Valores.Length - 1 : Decl &= If(N = 0, "", ", ") & "p" & N & If(TypeOf Valores(N) Is String, " Text(255)", " Double") : Next
        ' An empty name makes a temporary query definition that is not saved in the database.
        Dim Qd As DAO.QueryDef = Db.CreateQueryDef("", "PARAMETERS " & Decl & "; " & Sql)
        For N As Integer = 0 To Valores.Length - 1 : Qd.Parameters("p" & N).Value = Valores(N) : Next
        ' The dynaset with dbSeeChanges can be edited, which ProcesarImpoE relies on for AddNew on
        ' both lookups.
        Return Qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
    End Function
End Class
