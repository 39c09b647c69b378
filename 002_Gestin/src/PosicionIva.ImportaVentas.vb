Imports System.IO

Partial Friend Class PosicionIva
    Inherits System.Windows.Forms.Form

#Region "Varios"

    ''' <summary>
    ''' CantReg must be the caller's count of header records. It sets the progress-bar scale and is
    ''' the base of the rejected count in the summary. Each header is counted exactly once, as
    ''' imported (i), already registered (Borrar) or rejected.
    ''' </summary>
    Private Sub ProcesarImpo(CantReg As Long)

        Dim ImpAdicional As Double
        Dim Errores As String = ""         'Texto que contiene el mensaje de error que debe ser impreso
        Dim SubD As Decimal        '                       subdiario
        Dim Dia As String          '                           dia
        Dim TipoC As String        '                           tipo_compr
        Dim Numer As String        '                           numero
        Dim Sucur As String        '                               sucursal
        Dim TipoDoc As String      '                           tipo de documento del comprador
        Dim Cuit As String         '                           cuit
        Dim Proveedor As String    '                           Proveedor
        Dim Bruto As String        '                           Bruto
        Dim Neto As Double         '                           Neto
        Dim IvaRI As Double        '                       Iva_RI
        Dim IvaPerc As Double      '                       Iva_perc
        Dim IbPerc As Double       '                       Ib_perc
        Dim GcPerc As Double       '                       Gcia_perc
        Dim OtroPerc As Double     '                       Otros_perc
        Dim CtaImput As String     '                       imputacion
        Dim Vende2 As String       '                           y vende del cliente ('00xxxxxxxxxx')
        Dim CodMon As String       '                           moneda
        Dim Cotiz As Double        '                           cambio
        Dim Signo As Long          '                           si es NC es igual a -1 sino es 1
        Dim i As Long              '                           Contador de lineas     
        Dim j As Long
        Dim CuentaD As Byte        '                       Cantidad de detalles
        Dim CAE As String
        Dim VtoCAE As String
        Dim aux As Long
        ' Counts headers whose type and number already exist in VVentas. Those headers are
        ' reported as "Ok" and kept apart from rejections.
        Dim Borrar As Long         '                       Control de archivo CAE
        ' Counts imported receipts whose customer has no seller and so fell back to Vende2.
        Dim CantVende As Long
        Dim Detallado As Boolean = False  '   Controla que el vendedor por defecto sea visible en el boton Comprobantes Detallados
        Dim rs As DAO.Recordset, rs2 As DAO.Recordset, rs3 As DAO.Recordset, db As DAO.Database

        ' Both readers are opened before the confirmation prompt. That is why the cancel path has
        ' to close and dispose them.
        Dim Arch1 As New StreamReader(MiRutaS & "\CABECERA.txt", System.Text.Encoding.UTF7)
        Dim Texto1 As String
        Dim Reg1 As New ArrayList

        Dim Arch2 As New StreamReader(MiRutaS & "\DETALLE.txt", System.Text.Encoding.UTF7)
        Dim Texto2 As String
        Dim Reg2 As New ArrayList
        Dim msgb As String

        Label57.Text &= " Ok!" & vbCrLf & "Procesando archivo de comprobantes..."

        db = ConectarBD(MiRuta)
        ' With more than one active seller, the first by code becomes the default. Detallado later
        ' reports how many receipts fell back to it. A snapshot only counts the records it has
        ' visited, so it goes to its end and back before the count.
        rs = db.OpenRecordset("Select * from VVende where usa=1 order by codigo", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        rs.MoveLast()
        rs.MoveFirst()
        If rs.RecordCount > 1 Then
            Errores = " - al vendedor indicado en 'Datos de clientes'." & vbCrLf
            Detallado = True
        End If
        Vende2 = rs!codigo
        rs.Close()
        db.Close()

        ' The confirmation is only asked in interactive runs. A reply other than 6 (Yes) cancels
        ' before any line is read or any row is written.
        If HayAutomatismo = False Then
            ' Setting TopMost on and then off brings the form to the front, so the message box is
            ' not hidden behind other windows.
            TopMost = True
            TopMost = False
            Mivar = MsgBox("Los comprobantes a procesar serán imputados:" & vbCr & " - en 'Cuenta Corriente'." & vbCrLf & Errores & vbCrLf & "¿Desea realmente continuar?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)
            If Mivar <> 6 Then
                Label57.Text &= " Error" & vbCrLf & "Proceso cancelado por el usuario!"
                Arch1.Close()
                Arch1.Dispose()
                Arch2.Close()
                Arch2.Dispose()
                Exit Sub
            End If
        End If

        Cursor.Current = Cursors.WaitCursor
        Barra(0)
        ' Errores held the seller notice for the prompt. It is reset so that from here on it only
        ' collects per-receipt messages for the final report.
        Errores = ""

        ' Both files are loaded fully into lists before the database is opened. The detail list is
        ' later scanned once per header.
        Do
            Texto1 = Arch1.ReadLine()
            If Not Texto1 Is Nothing Then
                Reg1.Add(Texto1)
            End If
        Loop Until Texto1 Is Nothing
        Arch1.Close()

        Do
            Texto2 = Arch2.ReadLine()
            If Not Texto2 Is Nothing Then
                Reg2.Add(Texto2)
            End If
        Loop Until Texto2 Is Nothing
        Arch2.Close()

        i = 0
        j = 0


        db = ConectarBD(MiRuta)
        For Each Texto1 In Reg1
            If Strings.Left(Texto1, 1) = "1" Then
                ' Progress is the share of headers seen so far, taken before j is increased. The
                ' first header shows 0%.
                Barra(j / CantReg * 100)
                j += 1

                ' Year (positions 2-5) and month (6-7) are joined into a number like YYYYMM. This
                ' number is compared with CierreIVA below to find closed periods.
                SubD = Mid(Texto1, 2, 4) & Mid(Texto1, 6, 2)
                Dia = Mid(Texto1, 8, 2) & "/" & Mid(Texto1, 6, 2) & "/" & Mid(Texto1, 2, 4)
                ' A 291-character line has a three-digit type field. aux = 1 then shifts every
                ' later field offset by one. Shorter lines have a two-digit type, which is
                ' zero-padded so TipoC always has three digits.
                If Len(Texto1) = 291 Then
                    aux = 1
                    TipoC = Mid(Texto1, 10, 3)
                Else
                    aux = 0
                    TipoC = "0" & Mid(Texto1, 10, 2)
                End If
                ' Types in this quoted list get Signo -1, so all of their amounts are stored
                ' negated. The quotes around each code keep a partial match from hitting.
                If InStr("'003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'", TipoC) > 0 Then Signo = -1 Else Signo = 1

                Numer = Mid(Texto1, 13 + aux, 4) & "-" & Mid(Texto1, 17 + aux, 8)
                TipoDoc = Mid(Texto1, 36 + aux, 2)
                ' A document number starting with "00" is kept as a blank-prefixed 8-digit id such
                ' as "  -12345678- ". Any other is formatted as a 2-8-1 CUIT.
                If Mid(Texto1, 38 + aux, 2) = "00" Then
                    Cuit = "  -" & Mid(Texto1, 41 + aux, 8) & "- "
                Else
                    Cuit = Mid(Texto1, 38 + aux, 2) & "-" & Mid(Texto1, 40 + aux, 8) & "-" & Mid(Texto1, 48 + aux, 1)
                End If
                ' Double quotes in the name become backquotes, and padding is trimmed on both
                ' sides.
                Proveedor = Replace(RTrim(Mid(Texto1, 49 + aux, 30)), Chr(34), Chr(96)).TrimStart
                ' Every amount field is 15 digits with two implied decimals. For example,
                ' "000000000012100" becomes 121.
                Bruto = CDbl(Mid(Texto1, 79 + aux, 15) / 100)
                Neto = CDbl((Mid(Texto1, 109 + aux, 15) / 100) + (Mid(Texto1, 94 + aux, 15) / 100) + (Mid(Texto1, 154 + aux, 15) / 100))
                IvaRI = CDbl(Mid(Texto1, 124 + aux, 15) / 100)
                IvaPerc = CDbl(Mid(Texto1, 139 + aux, 15) / 100)
                IbPerc = CDbl(Mid(Texto1, 184 + aux, 15) / 100)
                GcPerc = CDbl(Mid(Texto1, 169 + aux, 15) / 100)
                OtroPerc = CDbl(Mid(Texto1, 199 + aux, 15) / 100)
                If IvaRI = 0 Then
                    ' A zero tax field is filled with what is left of the gross after the other
                    ' parts (OtroPerc is not subtracted). Example: Bruto 121, Neto 100, no
                    ' perceptions gives IvaRI 21.
                    IvaRI = CDbl(Bruto) - Neto - IvaRI - IvaPerc - IbPerc - GcPerc
                End If
                ImpAdicional = 0
                If aux = 1 And InStr("'195','196','197'", TipoC) > 0 Then
                    'TICKET/FACTURA TURISTA. El Iva se quita del DFG
                    ImpAdicional = Neto + IvaRI + IvaPerc + IbPerc + GcPerc - Bruto
                    IvaRI -= ImpAdicional
                End If
                CAE = Mid(Texto1, 261 + aux, 14)
                VtoCAE = Mid(Texto1, 281 + aux, 2) & "/" & Mid(Texto1, 279 + aux, 2) & "/" & Mid(Texto1, 275 + aux, 4)

                ' Tourist receipts are skipped unless a tax rate of -21 exists in vtasiva. The -21
                ' detail line written later depends on that rate.
                rs = db.OpenRecordset("Select * from vtasiva where tasa=-21", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                If rs.EOF And aux = 1 And InStr("'195','196','197'", TipoC) > 0 Then
                    rs.Close()
                    Errores &= "Error: El comprobante '" & TipoC & "' Nº " & Numer & " no tiene una alícuota de IVA 'Reintegro IVA a turistas' registrada en este sistema." & vbCrLf
                    ' rs is already closed here, so the jump goes past CerrarVenta straight to
                    ' Siguiente.
                    GoTo Siguiente
                Else
                    rs.Close()
                End If

                ' The currency is matched by its 3-letter code inside VMonedas.nombre. If that
                ' fails, "PES" falls back to the lowest currency code and "DOL" to names that look
                ' like a dollar. Any other unmatched code rejects the receipt.
                rs = db.OpenRecordset("Select * from VMonedas where instr(nombre,'" & Replace(Mid(Texto1, 246 + aux, 3), "'", "''") & "')>0", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                If rs.EOF And Mid(Texto1, 246 + aux, 3) = "PES" Then
                    rs.Close()
                    rs = db.OpenRecordset("Select * from VMonedas order by codigo", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                ElseIf rs.EOF And Mid(Texto1, 246 + aux, 3) = "DOL" Then
                    rs.Close()
                    rs = db.OpenRecordset("Select * from VMonedas where instr(nombre,'U$S')>0 or instr(nombre,'olar')>0 or instr(nombre,'ólar')>0 order by codigo", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                End If
                If rs.EOF Then
                    rs.Close()
                    Errores &= "Error: El comprobante '" & TipoC & "' Nº " & Numer & " no tiene una moneda equivalente a '" & Mid(Texto1, 246 + aux, 3) & "' registrada en este sistema." & vbCrLf
                    GoTo Siguiente
                End If
                CodMon = rs!codigo
                ' The exchange rate has six implied decimals. For example, "0001000000" gives
                ' Cotiz 1 and leaves amounts unchanged.
                Cotiz = Val(Mid(Texto1, 249 + aux, 10)) / 1000000

                rs.Close()
                ' This dynaset does two jobs. It checks whether the receipt is a duplicate, and
                ' when it is not, the new sales row is added to it further down.
                rs = db.OpenRecordset("Select * from " & MNube & "VVentas where tipo_compr='" & Replace(TipoC, "'", "''") & "' and numero='" & Replace(Numer, "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                If Not rs.EOF Then
                    Errores &= "Ok: El comprobante '" & TipoC & "' Nº " & Numer & " ya se encuentra registrado." & vbCrLf
                    Borrar += 1
                    GoTo CerrarVenta
                ElseIf CierreIVA >= SubD And Super = False Then
                    Errores &= "Advertencia: El comprobante '" & TipoC & "' Nº " & Numer & " pertenece a un período cerrado." & vbCrLf
                    GoTo CerrarVenta
                End If

                ' The point of sale, the first 4 characters of Numer, must be active for this
                ' type. It must also have an account and be marked "RCEL". A blank branch is only
                ' allowed when exactly one active branch exists.
                rs2 = db.OpenRecordset("Select * from VPVtas where codigo='" & Replace(Strings.Left(Numer, 4), "'", "''") & "' and TipoComp='" & Replace(TipoC, "'", "''") & "' and usa=1", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                If rs2.EOF Then
                    Errores &= "Error: Debe definir el punto de venta '" & Strings.Left(Numer, 4) & "' para registrar el comprobante '" & TipoC & "' Nº " & Numer & "." & vbCrLf
                    rs2.Close()
                    GoTo CerrarVenta
                ElseIf rs2!imputacion = "" Then
                    Errores &= "Error: El punto de venta '" & Strings.Left(Numer, 4) & "' no tiene asignada una 'Imputación'. No se pudo registrar el comprobante '" & TipoC & "' Nº " & Numer & "." & vbCrLf
                    rs2.Close()
                    GoTo CerrarVenta
                ElseIf rs2!detalle <> "RCEL" Then
                    Errores &= "Error: El punto de venta '" & Strings.Left(Numer, 4) & "' debe estar identificado como 'RCEL'. No se pudo registrar el comprobante '" & TipoC & "' Nº " & Numer & "." & vbCrLf
                    rs2.Close()
                    GoTo CerrarVenta
                ElseIf rs2!sucursal = "" Then
                    rs3 = db.OpenRecordset("Select * from FSucurs where usa=1", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    ' RecordCount is only exact after moving to the last record. The EOF guard
                    ' avoids MoveLast on an empty snapshot.
                    If Not rs3.EOF Then rs3.MoveLast() : rs3.MoveFirst()
                    If rs3.RecordCount = 1 Then
                        Sucur = rs3!codigo
                        rs3.Close()
                    Else
                        rs2.Close()
                        rs3.Close()
                        Errores &= "Error: El punto de venta '" & Strings.Left(Numer, 4) & "' no tiene asignada una 'Sucursal'. No se pudo registrar el comprobante '" & TipoC & "' Nº " & Numer & "." & vbCrLf
                        GoTo CerrarVenta
                    End If
                Else
                    Sucur = rs2!sucursal
                End If
                CtaImput = rs2!imputacion
                rs2.Close()

                ' Ids starting with "5" are not looked up by number. A customer is found by name
                ' plus the original formatted id kept in cmemo.
                If Strings.Left(Cuit, 1) = "5" Then
                    'Dado las acciones realizadas por AFIP el 19/09/2016, de cerrar los servicios necesarias para obtener los datos de
                    'un CUIT determinado, el comprobante se imputa al vendedor 00000000000 para aquellos proveedores exterior. 
                    rs2 = db.OpenRecordset("Select * from " & MNube & "VCuit where trim(proveedor)='" & Replace(CType(Proveedor, String).Trim, "'", "''") & "' and cmemo='" & Replace(Cuit, "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    If Not rs2.EOF Then
                        Cuit = rs2!cuit
                    Else
                        rs2.Close()
                        ' With no such customer, a new blank-prefixed id is made from the highest
                        ' existing one plus 1. Example: "  -      12- " gives Val(Mid(…,4,8)) =
                        ' 12, padded back as "  -      13- ". An empty table starts at "  -
                        ' 1- ".
                        rs2 = db.OpenRecordset("Select max(cuit) from " & MNube & "VCuit where left(cuit,2)='  '", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                        If IsDBNull(rs2(0).Value) Then
                            Cuit = "  -       1- "
                        Else
                            Cuit = "  -" & Strings.Right("        " & CStr(Val(Mid(CType(rs2(0).Value, String), 4, 8)) + 1), 8) & "- "
                        End If
                        rs2.Close()
                        rs2 = db.OpenRecordset("Select * from " & MNube & "VCuit", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                        rs2.AddNew()
                        rs2!CUIT = Cuit
                        rs2!Proveedor = CType(Proveedor, String).Trim
                        rs2!Tipo_prove = "NA"
                        rs3 = db.OpenRecordset("Select * from " & MNube & "VLista order by codigo")
                        rs2!lista = rs3!codigo
                        rs3.Close()
                        rs2!recargo = 0
                        rs2!percib = 0
                        ' cmemo keeps the id as it appeared in the file. This lets the next import
                        ' of the same customer find the synthesized record.
                        rs2!cmemo = Mid(Texto1, 38 + aux, 2) & "-" & Mid(Texto1, 40 + aux, 8) & "-" & Mid(Texto1, 48 + aux, 1)
                        rs2.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                    End If
                    rs2.Close()
                Else
                    ' Unknown ids get a new customer. The type is "CF" for blank-prefixed ids and
                    ' "RI" otherwise, and the price list is the one with the lowest code.
                    rs2 = db.OpenRecordset("Select * from " & MNube & "VCuit where cuit='" & Replace(Cuit, "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                    If rs2.EOF Then
                        rs2.AddNew()
                        rs2!CUIT = Cuit
                        rs2!Proveedor = Proveedor
                        rs2!Tipo_prove = If(Strings.Left(Cuit, 3) = "  -", "CF", "RI")
                        rs3 = db.OpenRecordset("Select * from " & MNube & "VLista order by codigo")
                        rs2!lista = rs3!codigo
                        rs3.Close()
                        rs2!recargo = 0
                        rs2!percib = 0
                        rs2.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                    End If
                    rs2.Close()
                End If

                ' i only counts headers that reach AddNew. From here on the receipt is always
                ' written.
                i += 1
                rs.AddNew()
                rs!subdiario = SubD
                rs!dia = Dia
                rs!tipo_compr = TipoC
                rs!numero = Numer
                ' Only document type "80" stores Cuit, which may have been replaced by a
                ' synthesized id above. Other types store the raw 8-digit number: an all-zero
                ' number as "00-00000000-0", anything else blank-prefixed.
                If TipoDoc = "80" Then
                    rs!cuit = Cuit
                ElseIf Mid(Texto1, 41 + aux, 8) = "00000000" Then
                    rs!cuit = "00-" & Mid(Texto1, 41 + aux, 8) & "-0"
                Else
                    rs!cuit = "  -" & Mid(Texto1, 41 + aux, 8) & "- "
                End If
                rs!Proveedor = Proveedor
                ' Amounts are turned into local currency and given the receipt's sign. Example:
                ' Bruto 100, Signo -1, Cotiz 1 stores -100.
                rs!Bruto = CDbl(Bruto * Signo * Cotiz)
                rs!Neto = CDbl(Neto * Signo * Cotiz)
                rs!Iva_RI = CDbl(IvaRI * Signo * Cotiz)
                rs!Iva_perc = CDbl(IvaPerc * Signo * Cotiz)
                rs!Ib_perc = CDbl(IbPerc * Signo * Cotiz)
                rs!Gcia_perc = CDbl(GcPerc * Signo * Cotiz)
                rs!Otros_perc = CDbl(OtroPerc * Signo * Cotiz)
                rs!imputacion = CtaImput
                rs!sucursal = Sucur
                ' The seller comes from the customer found by Cuit. If there is no customer or the
                ' seller is blank, Vende2 is used and counted.
                rs2 = db.OpenRecordset("Select vende from " & MNube & "VCuit where cuit='" & Replace(Cuit, "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                If rs2.EOF Or NulltoNada(rs2!vende) = "" Then
                    rs!vende = Vende2
                    CantVende += 1
                Else
                    rs!vende = rs2!vende
                End If
                rs2.Close()
                rs!cuotas = 1
                rs!gracia = 0
                rs!lapso = 0
                rs!moneda = CodMon
                rs!cae = CAE
                rs!vtoCAE = VtoCAE
                Dim m As String = ""
                CuentaD = 0
                For Each Texto2 In Reg2
                    ' A detail belongs to this header when its first 3 characters equal the type
                    ' as numbers, so "01" matches "001". Its next 20 characters must also equal
                    ' the header's date (8 characters) plus point of sale and number (12
                    ' characters).
                    If Val(Strings.Left(Texto2, 3)) = Val(TipoC) And Mid(Texto2, 4 + aux, 20) = Mid(Texto1, 2, 8) & Mid(Texto1, 13 + aux, 12) Then
                        CuentaD += 1
                        rs3 = db.OpenRecordset("Select * from " & MNube & "VDetall", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                        rs3.AddNew()
                        rs3!tipo_compr = TipoC
                        rs3!numero = Numer
                        rs3!orden = CuentaD
                        ' Implied decimals: quantity has 5, tax rate 2, unit price 3 and amount 2.
                        rs3!cantidad = CDbl(Mid(Texto2, 32 + aux, 12)) / 100000
                        rs3!codigo = "9999999999"
                        rs3!iva = CDbl(Mid(Texto2, 109 + aux, 4)) / 100
                        ' For listed types the amount includes tax, so it is divided by (1 +
                        ' rate/100). Example: 121.00 at 21 gives 100. Tourist types also strip tax
                        ' from the unit price, and other types keep both values as read.
                        If InStr("'001','002','003','004','017','039','060','063','081','095','112','115','201','202','203''051','052','053','054','057','058','059','118','119','120''075','076','077''099'", TipoC) > 0 Then
                            rs3!unitario = CDbl(Mid(Texto2, 46 + aux, 16) / 1000)
                            rs3!importe = (CDbl(Mid(Texto2, 98 + aux, 10) / 100)) / (1 + (rs3!iva / 100))
                        ElseIf InStr("'195','196','197'", TipoC) > 0 Then
                            rs3!unitario = (CDbl(Mid(Texto2, 46 + aux, 16) / 1000)) / (1 + (rs3!iva / 100))
                            rs3!importe = (CDbl(Mid(Texto2, 98 + aux, 10) / 100)) / (1 + (rs3!iva / 100))
                        Else
                            rs3!unitario = CDbl(Mid(Texto2, 46 + aux, 16) / 1000)
                            rs3!importe = CDbl(Mid(Texto2, 98 + aux, 10) / 100)
                        End If
                        rs3!detalle = Mid(Texto2, 115 + aux).TrimEnd
                        ' All detail texts are gathered in m. The account and branch exceptions
                        ' below are matched against m.
                        m &= Mid(Texto2, 115 + aux).TrimEnd & vbCrLf
                        rs3.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                        rs3.Close()
                    End If
                Next

                'Para el caso de los tickets / factura de turistas, da de alta un detalle con el IGR 
                If aux = 1 And ImpAdicional <> 0 Then
                    CuentaD += 1
                    rs3 = db.OpenRecordset("Select * from " & MNube & "VDetall", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
                    rs3.AddNew()
                    rs3!tipo_compr = TipoC
                    rs3!numero = Numer
                    rs3!orden = CuentaD
                    rs3!cantidad = 1
                    rs3!codigo = "9999999999"
                    rs3!iva = -21
                    rs3!unitario = CDbl(ImpAdicional / 0.21)
                    rs3!importe = CDbl(ImpAdicional / 0.21)
                    rs3!detalle = "Reintegro IVA a turistas extranjeros (Dto.1043/16)"
                    rs3.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)

                    CuentaD += 1
                    rs3.AddNew()
                    rs3!tipo_compr = TipoC
                    rs3!numero = Numer
                    rs3!orden = CuentaD
                    rs3!cantidad = 1
                    rs3!codigo = "9999999999"
                    rs3!iva = 0
                    rs3!unitario = CDbl(-ImpAdicional / 0.21)
                    rs3!importe = CDbl(-ImpAdicional / 0.21)
                    rs3!detalle = "Reintegro IVA a turistas extranjeros (Dto.1043/16)"
                    rs3.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                    rs3.Close()
                End If

                'Busca las excepciones a la imputación
                rs2 = db.OpenRecordset("Select * from FEmpres")
                ' The first exception group, in order 1 to 3, for which MultipleStringsSearch
                ' reports a match over m replaces the point of sale's account. Branch exceptions
                ' are checked on their own the same way, so both can change for one receipt.
                If MultipleStringsSearch(m, rs2!ExcDet1.ToString, ";") Then
                    rs!imputacion = rs2!ExcCta1
                ElseIf MultipleStringsSearch(m, rs2!ExcDet2.ToString, ";") Then
                    rs!imputacion = rs2!ExcCta2
                ElseIf MultipleStringsSearch(m, rs2!ExcDet3.ToString, ";") Then
                    rs!imputacion = rs2!ExcCta3
                End If
                If MultipleStringsSearch(m, rs2!ExcDetSuc1.ToString, ";") Then
                    rs!sucursal = rs2!ExcSuc1
                ElseIf MultipleStringsSearch(m, rs2!ExcDetSuc2.ToString, ";") Then
                    rs!sucursal = rs2!ExcSuc2
                ElseIf MultipleStringsSearch(m, rs2!ExcDetSuc3.ToString, ";") Then
                    rs!sucursal = rs2!ExcSuc3
                End If
                rs2.Close()

                ' The sales row is saved last, after its details, so that the exception overrides
                ' set above are included in it.
                rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
' Duplicates, closed-period receipts and point-of-sale errors jump here, because rs is still open.
CerrarVenta:
                rs.Close()
' The currency and tourist-rate errors land here, because they have already closed rs.
Siguiente:
            End If
        Next

        db.Close()

        Barra(100)
        ' The rejected count is CantReg minus imported minus duplicates. It includes closed-period
        ' receipts and any mismatch between CantReg and the real number of headers.
        msgb = CStr(i) & " comprobantes importados." & vbCrLf & IIf(Borrar > 0, CStr(Borrar) & " comprobantes previamente registrados." & vbCrLf, "") & CStr(CantReg - i - Borrar) & " comprobantes rechazados."
        ' The fallback-seller notice is only added when more than one active seller made the
        ' default ambiguous.
        If Detallado And CantVende > 0 Then msgb &= vbCrLf & vbCrLf & "Existen " & CStr(CantVende) & " comprobantes imputados al vendedor '" & Vende2 & "' por no registrar datos en los 'Datos de clientes'."
        Label57.Text &= " Ok!" & vbCrLf & Errores & vbCrLf & msgb

        ' Rejections or fallback sellers turn the result into an error. An automated run appends
        ' it to MsgAutomatismo, and an interactive run offers to print Errores.
        If CantReg - i - Borrar <> 0 Or (Detallado And CantVende > 0) Then
            If HayAutomatismo = True Then

                MsgAutomatismo &= "ERROR: " & msgb & " " & Errores

            Else

                Mivar = MsgBox(msgb & vbCrLf & vbCrLf & "¿Desea imprimir el reporte de errores?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation)
                If Mivar = 6 Then
                    ImprimeRep("Reporte de errores de importación RCEL " & Controlt & " (" & Usuario & ")", "ReportErrores.rdlc", Nothing, True, True, Errores, "", "", 0, 0, Me, Controlt, "", "", "", Usuario, "", True, "")
                End If
                ' The Obs charts are redrawn only when that form is showing, so they reflect the
                ' new sales.
                If Obs.Visible Then Obs.ArmaGráficos()
            End If
        Else
            If HayAutomatismo = True Then

                ' A clean automated run only records the summary, without showing any dialog.
                MsgAutomatismo &= "OK: " & msgb
            Else
                MsgBox(msgb, MsgBoxStyle.Information)
                If Obs.Visible Then Obs.ArmaGráficos()
            End If
        End If

    End Sub
#End Region

End Class
