Option Strict Off
Option Explicit On
Imports DAO

'Impresión o envío de un comprobante: factura/NC/ND (LbDatos_1 = tipo), presupuesto, remito, recibo u orden de pago.
'LbDatos_0 fecha, _2 número, _3 CUIT, _4 sin cobro en el día, _5/_6 descuentos, _7 moneda, _8 cambio, _9 tipo de cliente.
Friend Class ZImprimeFact

    ''' <summary>
    ''' Prints, previews, exports or e-mails one document whose keys arrive in the LbDatos labels.
    ''' Cm_Click turns the pressed button into a mode and calls Imprime. Imprime picks a query by
    ''' document kind, copies its rows into a DataSet and passes them to ImprimeRep. Payment orders
    ''' skip the query and go to ImprimeOP. In a batch, LbMúltiples carries the first chosen mode to
    ''' later Imprime calls, and Cancel empties it, which ends the batch.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub ZImprimeFact_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Owner = Principal
        Text = "Imprimir " & LbDatos_1.Text & " " & LbDatos_2.Text
        ' An empty or zero copy count falls back to one, so the print path never starts without a
        ' count.
        If Val(TxCopias.Text) < 1 Then TxCopias.Text = "1"
    End Sub

    Private Sub Cm_Click(sender As Object, e As EventArgs) Handles CmImprime.Click, CmVista.Click, CmPDF.Click, CmEMail.Click, CmCancela.Click
        ' Maps Imprime to 1, Vista to 0 and PDF to -1. E-mail maps to -2, and so does Cancel,
        ' though Cancel never prints.
        Dim Modo As Integer = IIf(sender Is CmImprime, 1, IIf(sender Is CmVista, 0, IIf(sender Is CmPDF, -1, -2)))
        If sender Is CmCancela Then
            LbMúltiples.Text = ""
        Else
            ' En una impresión múltiple el modo elegido para el primero se usa en los siguientes.
            If LbMúltiples.Text = "Primera" Then LbMúltiples.Text = Modo
            Imprime(Modo)
        End If
        Close()
    End Sub

    ''' <summary>
    ''' Modo: 0 vista previa, 1 impresora (TxCopias copias), -1 PDF, -2 PDF enviado por e-mail al cliente.
    ''' </summary>
    Public Sub Imprime(ByVal Modo As Integer)
        Dim Titulo As String = LbDatos_1.Text & " " & LbDatos_2.Text
        ' For printing this is the copy count, at least one: "3" gives 3 and "0" gives 1. E-mail
        ' mode becomes -1, so a PDF exists before it is mailed.
        Dim Destino As Integer = IIf(Modo = 1, Math.Max(1, Val(TxCopias.Text)), IIf(Modo = -2, -1, Modo))
        If LbDatos_1.Text = "Orden de pago" Then
            ImprimeOP(CDate(LbDatos_0.Text), CInt(LbDatos_2.Text), Destino, TxLeyenda.Text)
            ' The mail goes out only after ImprimeOP has produced the PDF.
            If Modo = -2 Then MandaMailconPDF(LbDatos_3.Text, "Orden de pago " & LbDatos_2.Text & " (" & Usuario & ")", "CCuit")
            Exit Sub
        End If
        ' The voucher is read with its keys as parameters: p0 type or number, p1 number or date, p2 CUIT.
        Dim MiSql As String
        Select Case LbDatos_1.Text
            Case "Presupuesto"
                MiSql = "Select " & MNube & "VPresup.*, cantidad, codigo, detalle, unitario, importe, iva from " & MNube & "VPresup left join " & MNube & "VPresupDet on " & MNube & "VPresup.numero=" & MNube & "VPresupDet.numero where " & MNube & "VPresup.numero=[p1] order by orden"
            Case "Remito"
                MiSql = "Select * from " & MNube & "SStock where tipo=2 and numero=[p1] and cuit=[p2]"
            Case "Recibo"
                MiSql = "Select " & MNube & "VCobros.*, nombre from " & MNube & "VCobros, FImppag where imputac=codigo and num_op=val([p1]) and format(fecha_pago,'dd/MM/yyyy')=[p0]"
            Case Else
                MiSql = "Select " & MNube & "VVentas.*, cantidad, codigo, detalle, unitario, importe, VDetall.iva as alicuota from " & MNube & "VVentas left join " & MNube & "VDetall on " & MNube & "VVentas.tipo_compr=" & MNube & "VDetall.tipo_compr and " & MNube & "VVentas.numero=" & MNube & "VDetall.numero where " & MNube & "VVentas.tipo_compr=[p0] and " & MNube & "VVentas.numero=[p1] order by orden"
        End Select
        Dim Db As Database = ConectarBD(MiRuta)
        ' All three parameters are declared for every query, even those that use fewer, so the
        ' same three assignments below serve each kind.
        Dim Qd As QueryDef = Db.CreateQueryDef("", "PARAMETERS p0 Text ( 255 ), p1 Text ( 255 ), p2 Text ( 255 ); " & MiSql)
        ' For a receipt, p0 is the date as dd/MM/yyyy to match format(fecha_pago). Otherwise it is
        ' the type text compared with tipo_compr.
        Qd.Parameters("p0").Value = IIf(LbDatos_1.Text = "Recibo", Format(CDate(LbDatos_0.Text), "dd/MM/yyyy"), LbDatos_1.Text)
        Qd.Parameters("p1").Value = LbDatos_2.Text
        Qd.Parameters("p2").Value = LbDatos_3.Text
        Dim Rs As Recordset = Qd.OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot)
        Dim Ds As New DataSet, Tabla As DataTable = Ds.Tables.Add("Clientes")
        ' Columns are named after the recordset fields and kept in field order, so Fila(k) lines
        ' up with Rs.Fields(k).
        For k As Integer = 0 To Rs.Fields.Count - 1
            Tabla.Columns.Add(Rs.Fields(k).Name)
        Next
        Do While Not Rs.EOF
            Dim Fila As DataRow = Tabla.NewRow()
            For k As Integer = 0 To Rs.Fields.Count - 1
                Fila(k) = Rs.Fields(k).Value
            Next
            Tabla.Rows.Add(Fila)
            Rs.MoveNext()
        Loop
        Rs.Close() : Qd.Close() : Db.Close()
        ImprimeRep(Titulo & " (" & Usuario & ")", "ReportFactura.rdlc", Ds, False, True, LbDatos_3.Text, TxLeyenda.Text, "", 0, Destino, Me, LbDatos_0.Text, LbDatos_4.Text, LbDatos_5.Text & "|" & LbDatos_6.Text, LbDatos_7.Text & "|" & LbDatos_8.Text, "", LbDatos_9.Text, True, "")
        ' This runs only after ImprimeRep has written the PDF in mode -1.
        If Modo = -2 Then MandaMailconPDF(LbDatos_3.Text, Titulo & " (" & Usuario & ")", "VCuit")
    End Sub

End Class
