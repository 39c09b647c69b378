' Imports received purchase vouchers from a zipped, semicolon-delimited CSV into the purchases
' ledger of the DAO database. ProcesarImpoR unzips the archive and reads the default branch, the
' default imputation, and the company's CUIT black and white lists and final-consumer flag. Unless
' running under automation, it asks the user to confirm, then walks every data row. Each row is
' either recognised as already registered (its memo gets stamped), skipped by the lists or a
' closed IVA period, or added to CCompras together with a CCuit supplier row when missing and its
' CDetall rate lines. Aux25 accumulates one log line per outcome, and the final counts treat
' rejects as rows read minus imported minus already registered.
Imports Microsoft.VisualBasic.FileIO
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Drawing.Printing

Partial Friend Class PosicionIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the path of the downloaded .zip. An empty path aborts with an error sent either to
    ''' MsgAutomatismo for unattended runs or to Label57 plus a message box, the same split used for
    ''' every message below.
    ''' </summary>
    Private Sub ProcesarImpoR(ByVal MiFile As String)
        Dim Aux1 As Decimal, Aux2, Aux3, Aux4, Aux5, Aux6, Aux7, Aux8, Aux11, Aux12, Aux13, Aux14, Aux20 As String, Aux9, Aux10, Aux15, Aux16, Aux17, Aux19, Aux21, Aux22 As Double, Aux25 As String = ""
        Dim Aux31 As Long, Aux18 As Boolean, Rg As Long = 0, Mib As Long = 0, YaEst As Long = 0, ListaNeg As String, ListaBlan As String, Aux33 As Byte, MiBase As DAO.Database, RegSU As DAO.Recordset, Aux26 As String

        If MiFile = "" Then
            If HayAutomatismo Then MsgAutomatismo &= "ERROR: No se pudo encontrar un archivo con datos válidos." Else Label57.Text &= " Error" & vbCrLf & "No se pudo encontrar un archivo con datos válidos." : MsgBox("Error: No se pudo encontrar un archivo con datos válidos.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Try
            ' Extracts the archive into the VEPs folder under MiEscPath, then derives the CSV path
            ' from the zip name, so the extracted file is expected to be named "<zip name> (montos
            ' expresados en pesos).csv".
            Dim fz = New FastZip : fz.ExtractZip(MiFile, MiEscPath & "\VEPs\", "") : fz = Nothing
            MiFile = Replace(MiFile, ".zip", " (montos expresados en pesos).csv")
        Catch ex As Exception
            If HayAutomatismo Then MsgAutomatismo &= "ERROR: No se pudo descompactar el archivo '" & MiFile & "'. " & ex.Message Else Label57.Text &= " Error" & vbCrLf & "No se pudo descompactar el archivo '" & MiFile & "'." : MsgBox("Error: No se pudo descompactar el archivo '" & MiFile & "'. " & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        Label57.Text &= " Ok!" & vbCrLf & "Procesando archivo de comprobantes..."

        MiBase = ConectarBD(MiRuta)

        ' The default branch Aux11 is the lowest-coded active FSucurs row; the confirmation text
        ' names it only when more than one row is reported.
        RegSU = MiBase.OpenRecordset("Select * from FSucurs where usa=1 order by codigo", 4)
        If RegSU.RecordCount > 1 Then Aux25 &= " - a la sucursal '" & RegSU.Fields("nombre").Value & "'." & vbCrLf
        Aux11 = RegSU.Fields("codigo").Value : RegSU.Close()

        ' The default imputation Aux13 is the highest-coded active CCuenta, used for suppliers
        ' without an active imputation of their own.
        RegSU = MiBase.OpenRecordset("Select * from CCuenta where usa=1 order by codigo desc", 4)
        If RegSU.RecordCount > 1 Then Aux25 &= " - a la imputación predeterminada del proveedor o a la imputación '" & RegSU.Fields("nombre").Value & "' en su defecto." & vbCrLf
        Aux13 = RegSU.Fields("codigo").Value : RegSU.Close()

        ' Reads the CUIT blacklist, the whitelist and the final-consumer filter flag; both lists
        ' are plain strings later searched by substring. The database is closed before the dialog,
        ' so no connection stays open while the user decides.
        RegSU = MiBase.OpenRecordset("Select top 1 NoImportaCuits, SiImportaCuits, NoImportaCF from " & MNube & "FEmpres", 4)
        ListaNeg = RegSU.Fields(0).Value.ToString : ListaBlan = RegSU.Fields(1).Value.ToString : Aux33 = RegSU.Fields(2).Value.ToString
        RegSU.Close() : MiBase.Close()

        If Not HayAutomatismo Then
            ' Toggling TopMost brings the form forward so the confirmation box is not hidden
            ' behind it; any answer other than Yes (6) cancels.
            TopMost = True : TopMost = False
            Mivar = MsgBox("Los comprobantes a procesar serán imputados:" & vbCr & " - en 'Cuenta Corriente'." & vbCrLf & Aux25 _
                           & vbCrLf & "¿Desea realmente continuar?", MsgBoxStyle.Exclamation + vbYesNo)
            If Mivar <> 6 Then Label57.Text &= " Error" & vbCrLf & "Proceso cancelado por el usuario!" : Exit Sub
        End If

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        ' Aux25 switches from preview text to the outcome log; Aux12 is the timestamp appended to
        ' every memo this run touches.
        Aux25 = "" : Aux12 = "Procesado " & Format(Now(), "dd/MM/yy HH:mm") & "."

        MiBase = ConectarBD(MiRuta)

        Try
        ' Rows whose first field starts with "Fecha" are headers and are neither counted nor
        ' processed; every other row increments Rg, even if it is later rejected.
        Using MyReader As New TextFieldParser(MiFile)
            MyReader.TextFieldType = FieldType.Delimited : MyReader.SetDelimiters(";")

            Do While Not MyReader.EndOfData
                Dim currentRow = MyReader.ReadFields()

                If Strings.Left(currentRow(0), 5) <> "Fecha" Then
                    Rg += 1

                    ' Builds the period key from the date text, e.g. "2023-05-14" gives 202305
                    ' from characters 1–4 and 6–7. The type code takes the first three characters
                    ' with dashes and spaces removed, left-padded to three digits, e.g. "1 -
                    ' Factura A" → "1" → "001".
                    Aux1 = Strings.Left(currentRow(0), 4) & Mid(currentRow(0), 6, 2) : Aux2 = CDate(currentRow(0))
                    Aux3 = Strings.Right("00" & Replace(Replace(Strings.Left(currentRow(1), 3), "-", ""), " ", ""), 3)
                    ' Pads the point of sale to 4 digits and the number to 8, e.g. 5 and 123 →
                    ' "0005-00000123". Aux31 becomes -1 for codes in the quoted list, flipping the
                    ' sign of every stored amount; since each entry is three digits between
                    ' quotes, a three-digit code only matches a whole entry.
                    Aux4 = Strings.Right("0000" & currentRow(2), 4) & "-" & Strings.Right("00000000" & currentRow(3), 8) : Aux31 = If(InStr("'003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'", Aux3) > 0, -1, 1)
                    ' Reformats the 11-digit CUIT as "XX-XXXXXXXX-X" and truncates the name to 60
                    ' characters, turning double quotes into backticks; quote-escaped copies are
                    ' then made for the SQL below.
                    Aux6 = Strings.Left(currentRow(7), 2) & "-" & Mid(currentRow(7), 3, 8) & "-" & Strings.Right(currentRow(7), 1) : Aux7 = Replace(Strings.Left(currentRow(8), 60), Chr(34), "`")
                    Dim SqlCuit As String = Replace(Aux6, "'", "''"), SqlTipo As String = Replace(Aux3, "'", "''"), SqlNum As String = Replace(Aux4, "'", "''")

                    ' An empty perception column becomes "0" so the subtractions below do not
                    ' fail.
                    If currentRow(14) = "" Then currentRow(14) = "0"

                    ' Applies one of three amount layouts chosen by type. For the first two lists,
                    ' total minus perceptions is all net, with no IVA, leftover or column-13 part;
                    ' Aux18 marks the first list so it gets no rated detail line. Otherwise net =
                    ' total − IVA − perceptions and Aux9 is the leftover rounded to cents, e.g.
                    ' total 1331, IVA 210, perceptions 0, column 13 = 100, taxed 1000 → net 1121,
                    ' Aux9 21.
                    If InStr("'011','012','013','015','041','111','114','117','211','212','213'", Aux3) > 0 Then
                        Aux18 = True : Aux15 = currentRow(16) - currentRow(14) : Aux21 = Aux15 : Aux9 = 0 : Aux10 = 0 : Aux19 = 0
                    ElseIf InStr("'006','007','008','009','018','040','061','064','080','082','083','110','113','116','206','207','208'", Aux3) > 0 Then
                        Aux18 = False : Aux15 = currentRow(16) - currentRow(14) : Aux21 = Aux15 : Aux9 = 0 : Aux10 = 0 : Aux19 = 0
                    Else
                        Aux18 = False : Aux15 = currentRow(16) - currentRow(15) - currentRow(14) : Aux21 = currentRow(11) : Aux9 = Math.Round(currentRow(16) - currentRow(15) - currentRow(14) - CDbl(IIf(currentRow(13) = "", 0, currentRow(13))) - currentRow(11), 2) : Aux10 = IIf(currentRow(13) = "", 0, currentRow(13)) : Aux19 = currentRow(15)
                    End If

                    ' Aux17, from column 9, is the exchange rate: it multiplies every stored
                    ' amount and is saved as TC.
                    Aux16 = currentRow(14) : Aux5 = currentRow(16) : Aux17 = currentRow(9) : Aux20 = ""

                    ' Resolves the currency to a VMonedas code by name. An unknown or unregistered
                    ' currency logs an error and skips the row, which was already counted in Rg
                    ' and so ends up among the rejected.
                    Select Case currentRow(10)
                        Case "$", "PES"
                            RegSU = MiBase.OpenRecordset("Select Codigo from VMonedas where instr(nombre,'eso')>0 or nombre='$'", 4)
                            If Not RegSU.EOF Then Aux8 = RegSU.Fields(0).Value : RegSU.Close() Else RegSU.Close() : Aux25 &= "Error: El comprobante '" & Aux3 & "' Nº " & Aux4 & " no tiene una moneda '" & currentRow(10) & "' registrada en este sistema." & vbCrLf : Continue Do
                        Case "USD", "DOL"
                            RegSU = MiBase.OpenRecordset("Select Codigo from VMonedas where instr(nombre,'U$S')>0 or instr(nombre,'olar')>0 or instr(nombre,'ólar')>0", 4)
                            If Not RegSU.EOF Then Aux8 = RegSU.Fields(0).Value : RegSU.Close() Else RegSU.Close() : Aux25 &= "Error: El comprobante '" & Aux3 & "' Nº " & Aux4 & " no tiene una moneda 'U$S (dólar)' registrada en este sistema." & vbCrLf : Continue Do
                        Case Else
                            Aux8 = "" : Aux25 &= "Error: El comprobante '" & Aux3 & "' Nº " & Aux4 & " no tiene una moneda '" & currentRow(10) & "' registrada en este sistema." & vbCrLf : Continue Do
                    End Select

                    ' Uses the supplier's own imputation when its CCuit row points to an active
                    ' CCuenta, otherwise the default Aux13.
                    RegSU = MiBase.OpenRecordset("Select * from " & MNube & "CCuit, CCuenta where " & MNube & "CCuit.imputacion=CCuenta.codigo and usa=1 and cuit='" & SqlCuit & "'", 4)
                    If RegSU.EOF Then Aux14 = Aux13 Else Aux14 = RegSU.Fields("Imputacion").Value
                    RegSU.Close()

                    ' Opened as a dynaset so the same recordset either edits a found duplicate or,
                    ' when empty, receives the new purchase row further down.
                    RegSU = MiBase.OpenRecordset("Select * from " & MNube & "CCompras where cuit='" & SqlCuit & "' and tipo_compr='" & SqlTipo & "' and numero='" & SqlNum & "'", 2, DAO.RecordsetOptionEnum.dbSeeChanges)
                    If Not RegSU.EOF Then
                        ' On a duplicate, rechecks using IVA and gross as they would have been
                        ' stored, with sign and rate applied. A mismatch only appends a memo note
                        ' and leaves YaEst unchanged, so it counts as rejected; a match stamps the
                        ' memo and counts as previously registered.
                        RegSU.Close() : RegSU = MiBase.OpenRecordset("Select * from " & MNube & "CCompras where cuit='" & SqlCuit & "' and tipo_compr='" & SqlTipo & "' and numero='" & SqlNum & "' and Iva_ri=" & Invierte(Aux19 * Aux31 * Aux17) & " and bruto=" & Invierte(CDbl(Aux5) * Aux31 * Aux17), 2, DAO.RecordsetOptionEnum.dbSeeChanges)
                        If RegSU.EOF Then
                            RegSU.Close() : Aux25 &= "Ok: El comprobante '" & Aux3 & "' Nº " & Aux4 & " de " & Aux7 & " ya se encuentra registrado, pero con error en los importes." & vbCrLf
                            RegSU = MiBase.OpenRecordset("Select * from " & MNube & "CCompras where cuit='" & SqlCuit & "' and tipo_compr='" & SqlTipo & "' and numero='" & SqlNum & "'", 2, DAO.RecordsetOptionEnum.dbSeeChanges)
                            RegSU.Edit() : RegSU.Fields("memo").Value = RegSU.Fields("memo").Value & Aux12 & " Ok: Previamente registrado, pero con error en los importes." & vbCrLf : RegSU.Update(1, 0)
                        Else
                            Aux25 &= "Ok: El comprobante '" & Aux3 & "' Nº " & Aux4 & " de " & Aux7 & " ya se encuentra registrado." & vbCrLf
                            RegSU.Edit() : RegSU.Fields("memo").Value = RegSU.Fields("memo").Value & Aux12 & " Ok: Previamente registrado." & vbCrLf : RegSU.Update(1, 0) : YaEst += 1
                        End If
                    ElseIf InStr(ListaNeg, Aux6) > 0 Then
                        ' Filters apply in this order: already registered, blacklist,
                        ' final-consumer filter, closed period. The blacklist test is a substring
                        ' search of the formatted CUIT.
                        Aux25 &= "Ok: El comprobante '" & Aux3 & "' Nº " & Aux4 & " de " & Aux7 & " no fue importado (está en 'lista negra')." & vbCrLf
                    ElseIf Aux33 = 1 And InStr("'006','007','008','009','018','040','061','064','080','082','083','110','113','116','206','207','208'", Aux3) > 0 And InStr(ListaBlan, Aux6) = 0 Then
                        ' When NoImportaCF is 1, types in the no-IVA second list are skipped
                        ' unless their CUIT appears in the whitelist.
                        Aux25 &= "Ok: El comprobante '" & Aux3 & "' Nº " & Aux4 & " de " & Aux7 & " no fue importado (es a 'Consumidor final' y no está en 'lista blanca')." & vbCrLf
                    ElseIf CierreIVA >= Aux1 And Not Super Then
                        ' A period counts as closed when CierreIVA is at or after its yyyyMM key;
                        ' Super bypasses the check.
                        Aux25 &= "Error: El comprobante '" & Aux3 & "' Nº " & Aux4 & " de " & Aux7 & " pertenece a un período cerrado." & vbCrLf
                    Else
                        ' Perceptions are stored only as Otros_Perc, so the voucher is flagged as
                        ' partial; Aux20 also suppresses the plain Ok line below and is written
                        ' into the memo.
                        If Aux16 <> 0 Then Aux25 &= "Advertencia: Se registró parcialmente el comprobante '" & Aux3 & "' Nº " & Aux4 & " de " & Aux7 & ". Tiene percepciones no identificadas. " & vbCrLf : Aux20 = "Tiene percepciones no identificadas."

                        ' Infers the rate as IVA / taxed net: 21 and 27 after rounding to an
                        ' integer, 10.5 after rounding to one decimal, e.g. 105/1000 → 10.5. With
                        ' no match, the rate is 0 if net equals total or IVA is zero, else -1,
                        ' which means several rates and writes no CDetall lines. A zero taxed net
                        ' yields a non-finite ratio that matches no rate.
                        If Math.Round(currentRow(15) / currentRow(11) * 100, 0) = 21 Then
                            Aux25 &= IIf(Aux20 = "", "Ok: Se registró comprobante '" & Aux3 & "' Nº " & Aux4 & " de " & Aux7 & "." & vbCrLf, "") : Aux22 = 21
                        ElseIf Math.Round(currentRow(15) / currentRow(11) * 100, 0) = 27 Then
                            Aux25 &= IIf(Aux20 = "", "Ok: Se registró comprobante '" & Aux3 & "' Nº " & Aux4 & " de " & Aux7 & "." & vbCrLf, "") : Aux22 = 27
                        ElseIf Math.Round(currentRow(15) / currentRow(11) * 100, 1) = 10.5 Then
                            Aux25 &= IIf(Aux20 = "", "Ok: Se registró comprobante '" & Aux3 & "' Nº " & Aux4 & " de " & Aux7 & "." & vbCrLf, "") : Aux22 = 10.5
                        ElseIf Aux15 = CDbl(Aux5) Or Aux19 = 0 Then
                            Aux25 &= IIf(Aux20 = "", "Ok: Se registró comprobante '" & Aux3 & "' Nº " & Aux4 & " de " & Aux7 & "." & vbCrLf, "") : Aux22 = 0
                        Else
                            Aux22 = -1 : Aux20 = "Tiene múltiples alícuotas." : Aux25 &= "Advertencia: Se registró parcialmente el comprobante '" & Aux3 & "' Nº " & Aux4 & " de " & Aux7 & ". Tiene múltiples alícuotas." & vbCrLf
                        End If

                        ' Adds a missing supplier with fixed defaults and the resolved imputation;
                        ' an existing CCuit row is left untouched. Mib counts each imported
                        ' voucher.
                        Dim RegCuit As DAO.Recordset = MiBase.OpenRecordset("Select * from " & MNube & "CCuit where cuit='" & SqlCuit & "'", 2, DAO.RecordsetOptionEnum.dbSeeChanges)

                        If RegCuit.EOF Then
                            RegCuit.AddNew() : RegCuit.Fields("CUIT").Value = Aux6 : RegCuit.Fields("Proveedor").Value = Strings.Left(Aux7, 60) : RegCuit.Fields("Tipo_prove").Value = "5" : RegCuit.Fields("Inscripto").Value = "S" : RegCuit.Fields("Imputacion").Value = Aux14 : RegCuit.Fields("IB").Value = " ? " : RegCuit.Update(1, 0)
                        End If
                        RegCuit.Close() : Mib += 1

                        ' Stores gross, net, IVA and other perceptions multiplied by sign and
                        ' exchange rate; IVA, IB and Ganancias perceptions are zero, with one
                        ' installment.
                        RegSU.AddNew() : RegSU.Fields("subdiario").Value = Aux1 : RegSU.Fields("dia").Value = Aux2 : RegSU.Fields("tipo_compr").Value = Aux3 : RegSU.Fields("numero").Value = Aux4 : RegSU.Fields("cuit").Value = Aux6 : RegSU.Fields("Proveedor").Value = Strings.Left(Aux7, 60)
                        RegSU.Fields("Bruto").Value = CDbl(Aux5) * Aux31 * Aux17 : RegSU.Fields("Neto").Value = Aux15 * Aux31 * Aux17 : RegSU.Fields("Iva_RI").Value = Aux19 * Aux31 * Aux17 : RegSU.Fields("Iva_Perc").Value = 0 : RegSU.Fields("IB_Perc").Value = 0 : RegSU.Fields("Gcia_Perc").Value = 0 : RegSU.Fields("Otros_Perc").Value = Aux16 * Aux31 * Aux17
                        RegSU.Fields("imputacion").Value = Aux14 : RegSU.Fields("sucursal").Value = Aux11 : RegSU.Fields("cuotas").Value = 1 : RegSU.Fields("gracia").Value = 0 : RegSU.Fields("lapso").Value = 0 : RegSU.Fields("moneda").Value = Aux8 : RegSU.Fields("TC").Value = Aux17

                        RegSU.Fields("difiere").Value = 0 : RegSU.Fields("litros").Value = 0 : RegSU.Fields("memo").Value = RegSU.Fields("memo").Value & Aux12 & " " & Aux20 & vbCrLf : RegSU.Update(1, 0)

                        ' Writes up to three detail lines keyed by CUIT, type and number: the
                        ' taxed net at the detected rate (skipped for first-list types or a zero
                        ' amount), the leftover Aux9 with a null rate, and the column-13 amount at
                        ' rate 0.
                        Dim RegDet As DAO.Recordset = MiBase.OpenRecordset("Select * from " & MNube & "CDetall", 2, DAO.RecordsetOptionEnum.dbSeeChanges)
                        If Aux22 >= 0 And Not Aux18 Then
                            If Aux21 <> 0 Then RegDet.AddNew() : RegDet.Fields("Cuit").Value = Aux6 : RegDet.Fields("tipo_compr").Value = Aux3 : RegDet.Fields("numero").Value = Aux4 : RegDet.Fields("alicuota").Value = Aux22 : RegDet.Fields("importe").Value = Aux21 : RegDet.Update(1, 0)
                        End If

                        If Aux22 >= 0 And Aux9 <> 0 Then  'Si la alícuota es menor a cero (= -1) tiene varias alícuotas, no registro ese renglón.
                            RegDet.AddNew() : RegDet.Fields("Cuit").Value = Aux6 : RegDet.Fields("tipo_compr").Value = Aux3 : RegDet.Fields("numero").Value = Aux4 : RegDet.Fields("alicuota").Value = DBNull.Value : RegDet.Fields("importe").Value = Aux9 : RegDet.Update(1, 0)
                        End If
                        If Aux22 >= 0 And Aux10 <> 0 Then
                            RegDet.AddNew() : RegDet.Fields("Cuit").Value = Aux6 : RegDet.Fields("tipo_compr").Value = Aux3 : RegDet.Fields("numero").Value = Aux4 : RegDet.Fields("alicuota").Value = 0 : RegDet.Fields("importe").Value = Aux10 : RegDet.Update(1, 0)
                        End If

                        RegDet.Close()
                    End If
                    ' Closes the CCompras recordset opened for this row whichever branch ran,
                    ' including skipped rows.
                    RegSU.Close()
                End If
            Loop
        End Using
        Catch
            ' On any failure inside the read loop, the database is closed before the exception is
            ' passed on to the caller.
            MiBase.Close() : Throw
        End Try

        ' Derives the rejected count, e.g. 10 rows read, 6 imported and 2 already registered give
        ' 2 with errors or rejected.
        MiBase.Close() : Aux26 = Mib & " comprobantes importados." & vbCrLf & IIf(YaEst > 0, YaEst & " comprobantes previamente registrados." & vbCrLf, "") & Rg - Mib - YaEst & " comprobantes con errores o rechazados."
        Label57.Text &= " Ok!" & vbCrLf & Aux25 & vbCrLf & Aux26

        ' Only when something was rejected is the full log sent to automation as an error or
        ' offered as a printed report; otherwise just the summary is shown. In both cases the Obs
        ' charts are rebuilt if that form is visible.
        If Rg - Mib - YaEst <> 0 Then   'Sólo si hay algún dato con error
            If HayAutomatismo Then
                MsgAutomatismo &= "ERROR: " & Aux26 & " " & Aux25
            Else
                Mivar = MsgBox(Aux26 & vbCrLf + vbCrLf + "¿Desea imprimir el reporte de errores?", MsgBoxStyle.Exclamation + vbYesNo)
                If Mivar = 6 Then ImprimeRep("Reporte de errores de importación 'Mis Comprobantes' " & Controlt & " (" & Usuario & ")", "ReportErrores.rdlc", Nothing, True, True, Aux25, "", "", 0, 0, Me, Controlt, "", "", "", Usuario, "", True, "")
                If Obs.Visible Then Obs.ArmaGráficos()
            End If
        Else
            If HayAutomatismo Then
                MsgAutomatismo &= "OK: " & Aux26
            Else
                MsgBox(Aux26, MsgBoxStyle.Information)
                If Obs.Visible Then Obs.ArmaGráficos()
            End If
        End If
    End Sub
End Class
