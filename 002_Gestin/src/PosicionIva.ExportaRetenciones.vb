' Four button handlers each build fixed-width text lines in a DAO database and pass them to
' Exporta under a file name built from a prefix and Controli. Each one runs the same steps in
' order: it opens a connection with ConectarBD(MiRuta) and uses SELECT INTO to create a work table
' named from UID. It then opens a forward-only recordset whose computed column "exporta" holds the
' whole line, with an empty "exporta2", and exports it. Finally it closes the recordset, drops the
' work table and closes the connection. SELECT INTO creates the work table, so it must not exist
' yet; dropping it at the end lets the next click create it again.
Imports System.Math
Imports DAO

Partial Friend Class PosicionIva
    Inherits System.Windows.Forms.Form

#Region "Sicore y Exporta a SifconXXXX"
    ''' <summary>
    ''' Gathers three row sets into one UID table and formats every row with HH other than zero into
    ''' a single line. The first set is payment orders with their gcias totals, the second is the
    ''' same orders with their IVA totals tagged 'M', and the third is sales with IVA_Perc tagged
    ''' 'Alimentos'.
    ''' </summary>
    Private Sub Command10_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command10.Click
        Cursor.Current = Cursors.WaitCursor
        With ConectarBD(MiRuta)
            ' Groups the CPagos rows joined to CCuit by num_op and fecha_pago, so each payment
            ' order and date gives one row. Only CUITs exactly 13 characters long are kept, and
            ' the literal '00-00000000-0' is left out. G1 and GG both hold the summed neto. JJ
            ' goes through cdbl, so the table is created with a numeric JJ and the final ORDER BY
            ' JJ sorts numerically.
            .Execute("Select max(" & MNube & "CPagos.cuit) as AA, fecha_pago as DD, min(tipo_compr) as EE, min(numero) as FF, " _
                & "sum(" & MNube & "CPagos.neto) as G1, sum(" & MNube & "CPagos.neto) as GG, sum(gcias) as HH, max(cdbl(num_op)) as JJ, min(dia) as KK, " _
                & "max(tipo_prove) as LL into " & UID & " from " & MNube & "CPagos, " & MNube & "CCuit " _
                & "where " & MNube & "CPagos.cuit=" & MNube & "CCuit.cuit and month(fecha_pago)=" & Controlm & " and year(fecha_pago)=" & Controla _
                & " and " & MNube & "CPagos.cuit<>'00-00000000-0' and len(trim(" & MNube & "CPagos.cuit))=13 group by num_op, fecha_pago order by num_op")
            ' Inserts the same grouping a second time, now with the IVA sum as HH and LL fixed to
            ' 'M'. These rows therefore take the 'M' branches of the code selection in the final
            ' query.
            .Execute("Insert into " & UID & " Select max(" & MNube & "CPagos.cuit) as AA, fecha_pago as DD, min(tipo_compr) as EE, min(numero) as FF, " _
                & "sum(" & MNube & "CPagos.neto) as G1, sum(" & MNube & "CPagos.neto) as GG, sum(" & MNube & "CPagos.IVA) as HH, max(num_op) as JJ, min(dia) as KK, " _
                & "'M' as LL from " & MNube & "CPagos, " & MNube & "CCuit " _
                & "where " & MNube & "CPagos.cuit=" & MNube & "CCuit.cuit and month(fecha_pago)=" & Controlm & " and year(fecha_pago)=" & Controla _
                & " and " & MNube & "CPagos.cuit<>'00-00000000-0' and len(trim(" & MNube & "CPagos.cuit))=13 group by num_op, fecha_pago order by num_op")
            ' For the listed tipo_compr values G1 takes IVA_Perc, and for all others it takes
            ' neto. JJ joins the first 4 and last 8 characters of numero, so '0001-00001234'
            ' becomes '000100001234', which cdbl turns into 100001234.
            .Execute("Insert into " & UID & " Select cuit as AA, dia as DD, tipo_compr as EE, numero as FF, " _
                & "iif(tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208')," _
                & "IVA_Perc,neto) as G1, bruto as GG, IVA_Perc as HH, cdbl(left(numero,4)+right(numero,8)) as JJ, " _
                & "dia as KK, 'Alimentos' as LL " _
                & "from " & MNube & "VVentas where subdiario=" & Controli & " and IVA_Perc<>0 order by dia, tipo_compr, numero")
            ' Builds each line by concatenation. The first two characters come from EE: a null EE
            ' gives '06', '051' to '054' give '01' to '04', and anything else gives its last two
            ' characters. A null EE also replaces the number with eight zeros plus the last 4
            ' characters of FF. Abs and Format 'Fixed' turn amounts into two-decimal text without
            ' a sign, right-aligned to 16 (GG) or 14 (G1, HH) characters. LL, and for some rows
            ' EE, chooses the fixed codes. left(AA,2)+mid(aa,4,8)+right(aa,1) removes the dashes
            ' from the CUIT, and JJ is zero-padded to 6 digits.
            Dim Rs As DAO.Recordset = .OpenRecordset("Select iif(isnull(EE),'06',iif(EE='051','01',iif(EE='052','02',iif(EE='053','03'," _
                                & "iif(EE='054','04',right(EE,2))))))+cstr(KK)+iif(isnull(EE),'00000000'+right(FF,4),left(FF,4)+" _
                                & "right(FF,8))+'    '+right('                ' + cstr(format(abs(GG),'Fixed')),16) + " _
                                & "' '+iif(LL='M' or LL='Alimentos','767','217') + iif(LL='M','499'," _
                                & "iif(LL='Alimentos','602',iif(EE IN ('051','052','053','054','057','058','059','118','119','120')" _
                                & ",'099',iif(LL='1','019',iif(LL='2','094',iif(LL='3','095',iif(LL='4','031',iif(LL='6','116'," _
                                & "iif(LL='8','021','078'))))))))) + iif(LL='Alimentos','2','1') + " _
                                & "right('              ' +cstr(format(abs(G1),'Fixed')),14) + cstr(DD) + iif(LL='Alimentos','130','010') +" _
                                & " +right('              '+cstr(format(abs(HH),'Fixed')),14)+'  0,00'+'          '+'80'+left(AA,2)+" _
                                & "mid(aa,4,8)+right(aa,1)+'         0000'+cstr(year(dd))+right('000000'+cstr(jj),6)+" _
                                & "'                              '+'0'+'           '+'           ' as exporta, '' as exporta2 from " & UID _
                                & " where HH<>0 order by JJ", RecordsetTypeEnum.dbOpenForwardOnly)
            ' The file name is "Sicore" followed by Controli.
            Exporta("Sicore" & Controli, Rs, "", True, False)
            Rs.Close()
            ' Dropping the table here lets the next run's SELECT INTO create it again.
            .Execute("Drop table " & UID)
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Adds up neto and ibrutos for each payment order in the Controlm/Controla month. It then
    ''' writes one line per order that has a nonzero ibrutos total, and the file name carries the
    ''' company Cuit without dashes.
    ''' </summary>
    Private Sub Command3_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        Cursor.Current = Cursors.WaitCursor
        With ConectarBD(MiRuta)
            .Execute("Select max(" & MNube & "CPagos.cuit) as AA, min(" & MNube & "CPagos.proveedor) as BB, fecha_pago as DD, min(numero) as FF," _
                & " sum(" & MNube & "CPagos.neto) as GG, sum(ibrutos) as HH, min(dia) as KK into " & UID & " from " & MNube & "CPagos, " & MNube & "CCuit " _
                & "where " & MNube & "CPagos.cuit=" & MNube & "CCuit.cuit and month(fecha_pago)=" & Controlm & " and year(fecha_pago)=" & Controla _
                & " and " & MNube & "CPagos.cuit<>'00-00000000-0' and len(trim(" & MNube & "CPagos.cuit))=13 group by num_op, fecha_pago order by num_op")
            ' Each line holds the CUIT, the supplier name padded or cut to 80 characters, a date,
            ' a 12-character number, the same date again, GG in 15 characters, a rate in 5 and HH
            ' in 15. left/mid/right on DD assume text laid out as dd/mm/yyyy and give ddmmyyyy.
            ' The rate is HH/GG*100: for example HH 30 and GG 1000 give 3, which is written with
            ' two decimals and padded to 5 characters.
            Dim Rs As DAO.Recordset = .OpenRecordset("Select AA+    left(BB+'                                                                                           " _
                                & "                                                                                                             " _
                                & "              ',80)+   left(DD,2)+mid(DD,4,2)+right(DD,4)+   left(FF,4)+right(FF,8)+    left(DD,2)+mid(DD,4,2)" _
                                & "+right(DD,4)+   right('               '+cstr(format(GG,'Fixed')),15)+   right('     '+cstr(format(HH/GG*100,'Fixed')),5)" _
                                & "+    right('               '+cstr(format(HH,'Fixed')),15) as exporta, '' as exporta2 from " & UID _
                                & " where HH<>0 order by DD", RecordsetTypeEnum.dbOpenForwardOnly)
            ' The file name is "rr" followed by Cuit without dashes and Controli.
            Exporta("rr" & Replace(Cuit, "-", "") & Controli, Rs, "", False, False)
            Rs.Close()
            .Execute("Drop table " & UID)
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Exports sales lines from VVentas for subdiario Controli that have a nonzero ib_perc, in the
    ''' same layout as Command3_Click.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Cursor.Current = Cursors.WaitCursor
        With ConectarBD(MiRuta)
            ' Index 0 takes every sucursal; any other choice filters by the first two characters
            ' of the combo text.
            If CbSuc.SelectedIndex = 0 Then
                .Execute("Select cuit as AA, proveedor as BB, dia as DD, numero as FF, neto as GG, ib_perc as HH, dia as KK into " & UID & _
                     " from " & MNube & "VVentas where subdiario=" & Controli & " order by dia")
            Else
                ' Quotes in the branch text are doubled so the SQL string literal stays valid.
                .Execute("Select cuit as AA, proveedor as BB, dia as DD, numero as FF, neto as GG, ib_perc as HH, dia as KK into " & UID & _
                         " from " & MNube & "VVentas where subdiario=" & Controli & " and sucursal='" & Replace(Microsoft.VisualBasic.Left(CbSuc.Text, 2), "'", "''") & "' order by dia")
            End If

            ' Matches the Command3_Click layout, but the first date comes from KK and the second
            ' from DD. Both are copies of dia, so both dates on a line are the same.
            Dim Rs As DAO.Recordset = .OpenRecordset("Select AA+    left(BB+'                                                                                         " _
                                & "                                                                                                               " _
                                & "                ',80)+   left(KK,2)+mid(KK,4,2)+right(KK,4)+   left(FF,4)+right(FF,8)+    left(DD,2)+mid(DD,4,2)" _
                                & "+right(DD,4)+   right('               '+cstr(format(GG,'Fixed')),15)+   right('     '+cstr(format(HH/GG*100,'Fixed')),5)" _
                                & "+    right('               '+cstr(format(HH,'Fixed')),15) as exporta, '' as exporta2 from " & UID _
                                & " where HH<>0 order by DD", RecordsetTypeEnum.dbOpenForwardOnly)
            ' The file name is "pp" followed by Cuit without dashes and Controli.
            Exporta("pp" & Replace(Cuit, "-", "") & Controli, Rs, "", False, False)
            Rs.Close()
            .Execute("Drop table " & UID)
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Exports a purchases file. Detail rows get C1='1' and one summary row gets C1='2', so sorting
    ''' by C1 puts the summary last.
    ''' </summary>
    Private Sub Command4_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        Cursor.Current = Cursors.WaitCursor
        With ConectarBD(MiRuta)
            ' The LEFT JOIN to aduana matches on both cuit and numero, so a purchase with no match
            ' keeps null C8 to C13. Each C column is one fixed-width field, and dates are
            ' reordered to yyyymmdd. Amounts become 15 digits with no separator: 1234.56 is padded
            ' and cut to '0000000001234' and its last two characters '56' are added, giving
            ' '000000000123456'. C20 turns iva_ri/neto into 4 digits, so 0.21 becomes '0021'.
            .Execute("Select '1' as C1, right(dia,4)+mid(dia,4,2)+left(dia,2) as C2, tipo_compr as C3, " _
                & "iif(tipo_compr IN ('081','082','083','110','111','112','113','114','115','116','117','118','119','120'), 'C',' ') as C4, " _
                & "right('0000'+trim(left(" & MNube & "CCompras.numero,4)),4) as C5, " _
                & "right('00000000'+trim(right(" & MNube & "CCompras.numero,8)),8) as C6, " _
                & "'001' as C7, anio as C8, Aduana as C9, Destinacion as C10, " _
                & "Despacho as C11, Verificador as C12, " _
                & "right(fecha,4)+mid(fecha,4,2)+left(fecha,2)  as C13, " _
                & "'80' as C14, left(" & MNube & "CCompras.cuit,2)+mid(" & MNube & "CCompras.cuit,4,8)+right(" & MNube & "CCompras.cuit,1) as C15, " _
                & "left(proveedor+'                         ',25) as C16, " _
                & "left(right('0000000000000'+format(abs(bruto),'Fixed'),16),13)+right(format(abs(bruto),'Fixed'),2) as C17, " _
                & "'000000000000000' as C18, " _
                & "left(right('0000000000000'+format(abs(neto),'Fixed'),16),13)+right(format(abs(neto),'Fixed'),2) as C19, " _
                & "left(right('00'+format(iva_ri/neto,'Fixed'),5),2)+right(format(iva_ri/neto,'Fixed'),2) as C20, " _
                & "left(right('0000000000000'+format(abs(iva_ri),'Fixed'),16),13)+right(format(abs(iva_ri),'Fixed'),2) as C21," _
                & "'000000000000000' as C22, " _
                & "left(right('0000000000000'+format(abs(iva_perc),'Fixed'),16),13)+right(format(abs(iva_perc),'Fixed'),2) as C23, " _
                & "left(right('0000000000000'+format(abs(ib_perc),'Fixed'),16),13)+right(format(abs(ib_perc),'Fixed'),2) as C24, " _
                & "'000000000000000' as C25, " _
                & "'000000000000000' as C26, " _
                & "iif(tipo_compr IN ('011','012','013','015','041','111','114','117','211','212','213') ,'006','001') as C27, " _
                & "'PES' as C28, " _
                & "'0001000000' as C29, " _
                & "'1' as C30, " _
                & "iif(tipo_compr='066','X',' ') as C31, " _
                & "iif(isnull(cai), '             ',cai) as C32, " _
                & "iif(isnull(vto),'        ', right(vto,4)+mid(vto,4,2)+left(vto,2)) as C33, " _
                & "memo as Resumen into [" & UID & "Iva] " _
                & "from " & MNube & "CCompras left JOIN " & MNube & "aduana ON " & MNube & "CCompras.cuit=" & MNube & "aduana.cuit and " _
                & MNube & "CCompras.numero=" & MNube & "aduana.numero where subdiario=" & Controli)

            ' In Jet a null anywhere in a '+' chain makes the whole result null, so each column
            ' that can be null is first replaced with blanks or zeros of its own width. This keeps
            ' every field in place.
            .Execute("Update [" & UID & "Iva] set resumen=C1+C2+C3+C4+C5+C6+C7+iif(isnull(C8),'    ',C8)+iif(isnull(C9),'  ',C9)+" _
                & "iif(isnull(C10),'    ',C10)+iif(isnull(C11),'        ',C11)+iif(isnull(C12),' ',C12)+iif(isnull(C13),'        ',C13)+C14+C15+" _
                & "C16+C17+C18+C19+iif(isnull(C20),'0000',C20)+C21+C22+C23+C24+C25+C26+C27+C28+C29+C30+C31+C32+C33")

            ' The totals cover the same subdiario as the detail rows. T6 counts the rows whose
            ' neto is not null.
            Dim Rs As DAO.Recordset = .OpenRecordset("Select count(neto) as T6, sum(bruto) as T8, sum(neto) as T10, sum(iva_ri) as T12, sum(iva_perc) as T14, " _
                             & "sum(ib_perc) as T15 from " & MNube & "CCompras where subdiario=" & Controli, RecordsetTypeEnum.dbOpenSnapshot)
            Dim RsIva As DAO.Recordset = .OpenRecordset(UID & "Iva", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
            ' Appends the summary row to the work table. Only c1 and Resumen are set; c1 = "2"
            ' sorts it after the detail rows, and its amounts use the same 15-digit padding as the
            ' detail fields.
            RsIva.AddNew()
            RsIva.Fields("c1").Value = "2"
            RsIva.Fields("Resumen").Value = "2" & Controli & _
                                       "  " & CStr(Rs.Fields("T6").Value) & _
                                       "  " & Replace(Cuit, "-", "") & _
                                       "  " & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("0000000000000" & Format(Abs(Rs.Fields("T8").Value), "Fixed"), 16), 13) & _
                                       Microsoft.VisualBasic.Right(Format(Abs(Rs.Fields("T8").Value), "Fixed"), 2) & "000000000000000" & _
                                       Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("0000000000000" & Format(Abs(Rs.Fields("T10").Value), "Fixed"), 16), 13) & _
                                       Microsoft.VisualBasic.Right(Format(Abs(Rs.Fields("T10").Value), "Fixed"), 2) & "  " & _
                                       Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("0000000000000" & Format(Abs(Rs.Fields("T12").Value), "Fixed"), 16), 13) & _
                                       Microsoft.VisualBasic.Right(Format(Abs(Rs.Fields("T12").Value), "Fixed"), 2) & "000000000000000" & _
                                       Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("0000000000000" & Format(Abs(Rs.Fields("T14").Value), "Fixed"), 16), 13) & _
                                       Microsoft.VisualBasic.Right(Format(Abs(Rs.Fields("T14").Value), "Fixed"), 2) & _
                                       Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right("0000000000000" & Format(Abs(Rs.Fields("T15").Value), "Fixed"), 16), 13) & _
                                       Microsoft.VisualBasic.Right(Format(Abs(Rs.Fields("T15").Value), "Fixed"), 2) & _
                                       "000000000000000000000000000000"
            RsIva.Update()
            RsIva.Close()
            Rs.Close()

            ' C2 holds yyyymmdd text, so sorting it as text puts the detail rows in date order
            ' before type and number.
            Rs = .OpenRecordset("Select resumen as exporta, '' as exporta2 from [" & UID & "Iva] order by C1, C2, C3, C5, C6", RecordsetTypeEnum.dbOpenForwardOnly)
            Exporta("compra_" & Controli, Rs, "", False, False)
            Rs.Close()
            ' The work table is dropped here so the next run can create it again with SELECT INTO.
            .Execute("Drop table " & UID & "Iva")
            .Close()
        End With
    End Sub
#End Region

End Class
