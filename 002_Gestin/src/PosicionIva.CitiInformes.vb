' Builds a plain-text list of purchase and sales vouchers in subdiario Controli that the CITI
' export will alter or reject, and wires form buttons that open related reports. ErroresCiti opens
' one DAO connection with ConectarBD(MiRuta) and runs a series of queries against the
' MNube-prefixed tables. For each query that returns rows, it appends an indented heading and one
' fixed-width line per row. Purchase findings go under one header and sales findings under
' another, and a side with no findings adds nothing, so an empty return means nothing was found.
' The click handlers pass a target form to MuestraForm and then set its tab, combo text or Tag, or
' trigger one of its buttons.
Partial Friend Class PosicionIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the joined report text, which is empty when every query comes back empty. MiLineaDet
    ''' collects the rows of the current query and MiLinea the headed blocks of the current side, so
    ''' both are reset between sections.
    ''' </summary>
    Function ErroresCiti() As String

        Dim MiSql, MiLinea, MiLineaDet As String
        Dim Miabase As DAO.Database
        Dim Rs, RsDet As DAO.Recordset
        MiLinea = ""
        MiLineaDet = ""

        ErroresCiti = ""
        ' A single connection serves every query below and is closed only after the sales section.
        Miabase = ConectarBD(MiRuta)

        ' Joins vtipoco to read each voucher type's condicion, keeping rows where it is not 1 and
        ' iva_ri is nonzero. Type '099' is left out here because the next query reports it under
        ' its own heading.
        MiSql = "Select * from " & MNube & "CCompras, vtipoco where tipo_compr=codigo and condicion<>1 and iva_ri<>0 and tipo_compr<>'099' and subdiario=" & Controli
        Rs = Miabase.OpenRecordset(MiSql, DAO.RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not Rs.EOF
            ' Fixed-width detail row: type and number are padded and then cut to 17 characters,
            ' the supplier to 30, and bruto is right-aligned in 12. For example, a bruto that
            ' Format renders in 7 characters gets 5 leading spaces, and a longer supplier name is
            ' truncated rather than wrapped.
            MiLineaDet = MiLineaDet & StrDup(4, ChrW(160)) & Rs.Fields("dia").Value & " " & Strings.Left(Rs.Fields("tipo_compr").Value & " " & Rs.Fields("Numero").Value & Space(6), 17) & " " & Strings.Left(Rs.Fields("proveedor").Value & Space(30), 30) & Strings.Right(Space(12) & Format(Rs.Fields("bruto").Value, "Fixed"), 12) & vbCrLf
            Rs.MoveNext()
        Loop
        ' The heading is added only when the section found rows, and it goes before them after a
        ' line break.
        If MiLineaDet <> "" Then MiLinea = MiLinea & vbCrLf & StrDup(2, ChrW(160)) & "Comprobantes 'B' o 'C' con IVA. El CITI procesará sin IVA (no cuadrará IVA s/CITI vs. EC-Gestión):" & vbCrLf & MiLineaDet
        Rs.Close()

        MiLineaDet = ""
        ' Same filter as the first query but only for type '099', so each such row is reported
        ' once.
        MiSql = "Select * from " & MNube & "CCompras, vtipoco where tipo_compr=codigo and condicion<>1 and iva_ri<>0 and tipo_compr='099' and subdiario=" & Controli
        Rs = Miabase.OpenRecordset(MiSql, DAO.RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not Rs.EOF
            MiLineaDet = MiLineaDet & StrDup(4, ChrW(160)) & Rs.Fields("dia").Value & " " & Strings.Left(Rs.Fields("tipo_compr").Value & " " & Rs.Fields("Numero").Value & Space(6), 17) & " " & Strings.Left(Rs.Fields("proveedor").Value & Space(30), 30) & Strings.Right(Space(12) & Format(Rs.Fields("bruto").Value, "Fixed"), 12) & vbCrLf
            Rs.MoveNext()
        Loop
        If MiLineaDet <> "" Then MiLinea = MiLinea & vbCrLf & StrDup(2, ChrW(160)) & "Comprobantes '099' con IVA. EC-Gestión los exportará como '039' para que CITI no aborte importación:" & vbCrLf & MiLineaDet
        Rs.Close()

        MiLineaDet = ""
        ' Splits numero by position, taking the first 4 characters as point of sale and the last 8
        ' as the voucher number. So '0001-00000000' is caught by the second test and
        ' '9999-00000123' by the third. Type '099' is not checked here.
        MiSql = "Select * from " & MNube & "CCompras where tipo_compr<>'099' and (val(left(numero,4))=0 or val(right(numero,8))=0 or val(left(numero,4))=9999) and subdiario=" & Controli
        Rs = Miabase.OpenRecordset(MiSql, DAO.RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not Rs.EOF
            MiLineaDet = MiLineaDet & StrDup(4, ChrW(160)) & Rs.Fields("dia").Value & " " & Strings.Left(Rs.Fields("tipo_compr").Value & " " & Rs.Fields("Numero").Value & Space(6), 17) & " " & Strings.Left(Rs.Fields("proveedor").Value & Space(30), 30) & Strings.Right(Space(12) & Format(Rs.Fields("bruto").Value, "Fixed"), 12) & vbCrLf
            Rs.MoveNext()
        Loop
        If MiLineaDet <> "" Then MiLinea = MiLinea & vbCrLf & StrDup(2, ChrW(160)) & "Comprobantes con punto de venta '0000' o '9999' o número de comprobante '00000000'. El CITI abortará importación:" & vbCrLf & MiLineaDet
        Rs.Close()

        MiLineaDet = ""
        ' Type '099' rows are kept only if they carry iva_ri. The cutoff in this literal has to
        ' stay in step with the one quoted in the heading.
        MiSql = "Select * from " & MNube & "CCompras where dia<cdate('1/1/2015') and (tipo_compr<>'099' or iva_ri<>0) and subdiario=" & Controli
        Rs = Miabase.OpenRecordset(MiSql, DAO.RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not Rs.EOF
            MiLineaDet = MiLineaDet & StrDup(4, ChrW(160)) & Rs.Fields("dia").Value & " " & Strings.Left(Rs.Fields("tipo_compr").Value & " " & Rs.Fields("Numero").Value & Space(6), 17) & " " & Strings.Left(Rs.Fields("proveedor").Value & Space(30), 30) & Strings.Right(Space(12) & Format(Rs.Fields("bruto").Value, "Fixed"), 12) & vbCrLf
            Rs.MoveNext()
        Loop
        If MiLineaDet <> "" Then MiLinea = MiLinea & vbCrLf & StrDup(2, ChrW(160)) & "Comprobantes con fecha anterior a 1/1/2015. EC-Gestión los exportará con fecha 1/1/2015 para que CITI no aborte importación:" & vbCrLf & MiLineaDet
        Rs.Close()

        MiLineaDet = ""
        ' Grouped by cuit and proveedor, so each row counts the vouchers for one pair, and a CUIT
        ' recorded under two supplier names yields two lines. A CUIT is flagged when its first two
        ' characters match none of the listed prefixes.
        MiSql = "Select cuit, proveedor, count(cuit) as MiCanti from " & MNube & "CCompras where left(cuit,2)<>'20' and left(cuit,2)<>'23' and left(cuit,2)<>'24' and left(cuit,2)<>'27' and left(cuit,2)<>'30' and left(cuit,2)<>'33' and left(cuit,2)<>'34' and left(cuit,2)<>'55' and left(cuit,2)<>'54' and (tipo_compr<>'099' or iva_ri<>0) and subdiario=" & Controli & " group by cuit, proveedor"
        Rs = Miabase.OpenRecordset(MiSql, DAO.RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not Rs.EOF
            ' The count is right-aligned in 12 characters, in the column where the other sections
            ' show the amount.
            MiLineaDet = MiLineaDet & StrDup(4, ChrW(160)) & Rs.Fields("cuit").Value & " " & Strings.Left(Rs.Fields("proveedor").Value & Space(30), 30) & Strings.Right(Space(12) & Rs.Fields("MiCanti").Value, 12) & " comprobantes" & vbCrLf
            Rs.MoveNext()
        Loop
        If MiLineaDet <> "" Then MiLinea = MiLinea & vbCrLf & StrDup(2, ChrW(160)) & "Comprobantes con CUIT inválido. El CITI abortará importación:" & vbCrLf & MiLineaDet
        Rs.Close()

        ' The purchase block is written first, and the sales block below is appended to it.
        If MiLinea <> "" Then ErroresCiti = "CITI COMPRAS:" & vbCrLf & "----------------------------------------------------------------------------" & MiLinea & vbCrLf

        MiLineaDet = ""
        MiLinea = ""
        ' Sales candidates are grouped like purchases, but the placeholder '00-00000000-0' and
        ' rows whose type has condicion 2 are left out. A prefix mismatch alone does not flag a
        ' customer.
        MiSql = "Select cuit, proveedor, count(cuit) as MiCanti from " & MNube & "VVentas, vtipoco where tipo_compr=codigo and condicion<>2 and left(cuit,2)<>'20' and left(cuit,2)<>'23' and left(cuit,2)<>'24' and left(cuit,2)<>'27' and left(cuit,2)<>'30' and left(cuit,2)<>'33' and left(cuit,2)<>'34' and left(cuit,2)<>'55' and left(cuit,2)<>'54' and cuit<>'00-00000000-0' and subdiario=" & Controli & " group by cuit, proveedor"
        Rs = Miabase.OpenRecordset(MiSql, DAO.RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not Rs.EOF
            ' A customer is reported only when VCuit has no row for its cuit whose cmemo is 13
            ' characters with dashes at positions 3 and 12. Quotes in cuit are doubled so the
            ' literal stays valid SQL.
            RsDet = Miabase.OpenRecordset("Select * from " & MNube & "VCuit where cuit='" & Replace(Rs.Fields("cuit").Value & "", "'", "''") & "' and len(cmemo)=13 and mid(cmemo,3,1)='-' and mid(cmemo,12,1)='-'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            If RsDet.EOF Then MiLineaDet = MiLineaDet & StrDup(4, ChrW(160)) & Rs.Fields("cuit").Value & " " & Strings.Left(Rs.Fields("proveedor").Value & Space(30), 30) & Strings.Right(Space(12) & Rs.Fields("MiCanti").Value, 12) & " comprobantes" & vbCrLf
            Rs.MoveNext()
            ' The lookup recordset is closed on each pass, so at most one is open at a time.
            RsDet.Close()
        Loop
        If MiLineaDet <> "" Then MiLinea = MiLinea & vbCrLf & StrDup(2, ChrW(160)) & "Clientes con CUIT inválido. El CITI abortará importación:" & vbCrLf & MiLineaDet
        Rs.Close()

        MiLineaDet = ""
        MiSql = "Select * from " & MNube & "VVentas where (val(left(numero,4))=0 or val(right(numero,8))=0 or val(left(numero,4))=9999) and subdiario=" & Controli
        Rs = Miabase.OpenRecordset(MiSql, DAO.RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not Rs.EOF
            MiLineaDet = MiLineaDet & StrDup(4, ChrW(160)) & Rs.Fields("dia").Value & " " & Strings.Left(Rs.Fields("tipo_compr").Value & " " & Rs.Fields("Numero").Value & Space(6), 17) & " " & Strings.Left(Rs.Fields("proveedor").Value & Space(30), 30) & Strings.Right(Space(12) & Format(Rs.Fields("bruto").Value, "Fixed"), 12) & vbCrLf
            Rs.MoveNext()
        Loop
        If MiLineaDet <> "" Then MiLinea = MiLinea & vbCrLf & StrDup(2, ChrW(160)) & "Comprobantes con punto de venta '0000' o '9999' o número de comprobante '00000000'. El CITI abortará importación:" & vbCrLf & MiLineaDet
        Rs.Close()

        MiLineaDet = ""
        ' Only vouchers under the placeholder CUIT are checked against the amount limit, and the
        ' three listed types are exempt.
        MiSql = "Select * from " & MNube & "VVentas where cuit='00-00000000-0' and bruto>=10000 and tipo_compr NOT IN ('195','196','197') and subdiario=" & Controli
        Rs = Miabase.OpenRecordset(MiSql, DAO.RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not Rs.EOF
            MiLineaDet = MiLineaDet & StrDup(4, ChrW(160)) & Rs.Fields("dia").Value & " " & Strings.Left(Rs.Fields("tipo_compr").Value & " " & Rs.Fields("Numero").Value & Space(6), 17) & " " & Strings.Left(Rs.Fields("proveedor").Value & Space(30), 30) & Strings.Right(Space(12) & Format(Rs.Fields("bruto").Value, "Fixed"), 12) & vbCrLf
            Rs.MoveNext()
        Loop
        If MiLineaDet <> "" Then MiLinea = MiLinea & vbCrLf & StrDup(2, ChrW(160)) & "Comprobantes a Consumidor Final superiores a $ 10.000,00. El CITI importará, pero con errores:" & vbCrLf & MiLineaDet
        Rs.Close()

        MiLineaDet = ""
        ' Matches the exact supplier text together with a zero bruto, so an annulled row with a
        ' nonzero amount is not listed.
        MiSql = "Select * from " & MNube & "VVentas where proveedor='*** ANULADO ***' and bruto=0 and subdiario=" & Controli
        Rs = Miabase.OpenRecordset(MiSql, DAO.RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not Rs.EOF
            MiLineaDet = MiLineaDet & StrDup(4, ChrW(160)) & Rs.Fields("dia").Value & " " & Strings.Left(Rs.Fields("tipo_compr").Value & " " & Rs.Fields("Numero").Value & Space(6), 17) & " " & Strings.Left(Rs.Fields("proveedor").Value & Space(30), 30) & Strings.Right(Space(12) & Format(Rs.Fields("bruto").Value, "Fixed"), 12) & vbCrLf
            Rs.MoveNext()
        Loop
        If MiLineaDet <> "" Then MiLinea = MiLinea & vbCrLf & StrDup(2, ChrW(160)) & "Comprobantes anulados. EC-Gestión los eliminará para que CITI no aborte importación:" & vbCrLf & MiLineaDet
        Rs.Close()

        MiLineaDet = ""
        ' The cutoff comes from Controldi, converted by AFechaServer and wrapped in # delimiters
        ' as a date literal. The heading shows Controldi unconverted.
        MiSql = "Select * from " & MNube & "VVentas where dia<#" & AFechaServer(Controldi) & "# and subdiario=" & Controli
        Rs = Miabase.OpenRecordset(MiSql, DAO.RecordsetTypeEnum.dbOpenForwardOnly)
        Do While Not Rs.EOF
            MiLineaDet = MiLineaDet & StrDup(4, ChrW(160)) & Rs.Fields("dia").Value & " " & Strings.Left(Rs.Fields("tipo_compr").Value & " " & Rs.Fields("Numero").Value & Space(6), 17) & " " & Strings.Left(Rs.Fields("proveedor").Value & Space(30), 30) & Strings.Right(Space(12) & Format(Rs.Fields("bruto").Value, "Fixed"), 12) & vbCrLf
            Rs.MoveNext()
        Loop
        If MiLineaDet <> "" Then MiLinea = MiLinea & vbCrLf & StrDup(2, ChrW(160)) & "Comprobantes con fecha anterior a " & Controldi & ". El CITI abortará importación:" & vbCrLf & MiLineaDet
        Rs.Close()

        ' Appends to ErroresCiti instead of replacing it, so the purchase block is kept.
        If MiLinea <> "" Then ErroresCiti = ErroresCiti & "CITI VENTAS:" & vbCrLf & "----------------------------------------------------------------------------" & MiLinea & vbCrLf
        Miabase.Close()

    End Function


    ''' <summary>
    ''' The tab index and the grouping button's PerformClick act on ZResumenVentas only after it has
    ''' been passed to MuestraForm.
    ''' </summary>
    Private Sub BtDetalleIVADF_Click(sender As Object, e As EventArgs) Handles BtDetalleIVADF.Click
        MuestraForm(ZResumenVentas)
        ZResumenVentas.SSTab1.SelectedIndex = 2
        ZResumenVentas.ChAgrupaAlícuotaActividad.PerformClick()
    End Sub

    Private Sub BtDetalleIVACF_Click(sender As Object, e As EventArgs) Handles BtDetalleIVACF.Click
        MuestraForm(ResumenCompras)
        ResumenCompras.SSTab1.SelectedIndex = 1
        ResumenCompras.ChAgrupaAlícuotaDDJJ.PerformClick()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' Tag is set before MuestraForm runs, so the value is already on Ivacompras during that
        ' call.
        Ivacompras.Tag = "x PosiciónIva"
        MuestraForm(Ivacompras)
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ZSubdiarioCobros.Tag = "x PosiciónIva"
        MuestraForm(ZSubdiarioCobros)
    End Sub

    ''' <summary>
    ''' One handler serves both Button10 and Button2.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button10.Click, Button2.Click
        MuestraForm(ZResumenVentas)
        ZResumenVentas.SSTab1.SelectedIndex = 2
        ZResumenVentas.ChAgrupaActividadIIBB.PerformClick()
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim MiAbase As DAO.Database
        Dim Rs As DAO.Recordset
        MiAbase = ConectarBD(MiRuta)
        ' Looks for an account whose nombre contains 'de uso'. Only the first match is used, and
        ' its 'codigo- nombre' text fills the combo.
        Rs = MiAbase.OpenRecordset("Select codigo+'- '+nombre from VCuenta where instr(nombre,'de uso')<>0", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If Not Rs.EOF Then
            MuestraForm(ZIvaventas)
            ZIvaventas.CbImp.Text = Rs.Fields(0).Value
            Rs.Close()
            MiAbase.Close()
        Else
            Rs.Close()
            MiAbase.Close()
            MsgBox("No hay imputación 'Venta de bienes de uso' definida como imputación de ventas.", vbExclamation)
        End If
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim MiAbase As DAO.Database
        Dim Rs As DAO.Recordset
        MiAbase = ConectarBD(MiRuta)
        ' Same pattern as Button12 but for 'en estudio', applied to ZResumenVentas on tab 2 before
        ' its per-rate grouping button is clicked.
        Rs = MiAbase.OpenRecordset("Select codigo+'- '+nombre from VCuenta where instr(nombre,'en estudio')<>0", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If Not Rs.EOF Then
            MuestraForm(ZResumenVentas)
            ZResumenVentas.SSTab1.SelectedIndex = 2
            ZResumenVentas.CbImp.Text = Rs.Fields(0).Value
            ZResumenVentas.ChAgrupaAlícuota.PerformClick()
            Rs.Close()
            MiAbase.Close()
        Else
            Rs.Close()
            MiAbase.Close()
            MsgBox("No hay imputación 'A imputar en estudio' definida como imputación de ventas.", vbExclamation)
        End If
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        MuestraForm(ResumenCompras)
        ResumenCompras.SSTab1.SelectedIndex = 2
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        MuestraForm(ZResumenVentas)
        ZResumenVentas.SSTab1.SelectedIndex = 4
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ImprimePantalla(Me, False, True)
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub

End Class
