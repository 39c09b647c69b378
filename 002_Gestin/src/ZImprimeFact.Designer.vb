Partial Friend Class ZImprimeFact
    Inherits System.Windows.Forms.Form

    Friend LbDatos_0, LbDatos_1, LbDatos_2, LbDatos_3, LbDatos_4, LbDatos_5, LbDatos_6, LbDatos_7, LbDatos_8, LbDatos_9, LbMúltiples As Label
    Friend TxCopias, TxLeyenda As TextBox
    Friend WithEvents CmImprime As Button
    Friend WithEvents CmVista As Button
    Friend WithEvents CmPDF As Button
    Friend WithEvents CmEMail As Button
    Friend WithEvents CmCancela As Button

    'Diseño mínimo: datos del comprobante (ocultos), copias, leyenda y los botones de destino. PDF y e-mail, apagados: los
    'encienden los que llaman (con Liberado), una venta sólo si tiene CAE.
    Private Sub InitializeComponent()
        LbDatos_0 = New Label : LbDatos_1 = New Label : LbDatos_2 = New Label : LbDatos_3 = New Label : LbDatos_4 = New Label
        LbDatos_5 = New Label : LbDatos_6 = New Label : LbDatos_7 = New Label : LbDatos_8 = New Label : LbDatos_9 = New Label : LbMúltiples = New Label
        For Each l As Label In {LbDatos_0, LbDatos_1, LbDatos_2, LbDatos_3, LbDatos_4, LbDatos_5, LbDatos_6, LbDatos_7, LbDatos_8, LbDatos_9, LbMúltiples}
            l.Visible = False : Controls.Add(l)
        Next
        Controls.Add(New Label With {.Text = "Copias:", .Location = New Point(10, 14), .AutoSize = True})
        TxCopias = New TextBox With {.Name = "TxCopias", .Location = New Point(80, 10), .Width = 40, .Text = "1"}
        Controls.Add(New Label With {.Text = "Leyenda:", .Location = New Point(10, 44), .AutoSize = True})
        TxLeyenda = New TextBox With {.Name = "TxLeyenda", .Location = New Point(80, 40), .Width = 330}
        CmImprime = New Button With {.Name = "CmImprime", .Text = "Imprimir", .Location = New Point(10, 75)}
        CmVista = New Button With {.Name = "CmVista", .Text = "Vista previa", .Location = New Point(90, 75)}
        CmPDF = New Button With {.Name = "CmPDF", .Text = "PDF", .Location = New Point(170, 75), .Enabled = False}
        CmEMail = New Button With {.Name = "CmEMail", .Text = "E-mail", .Location = New Point(250, 75), .Enabled = False}
        CmCancela = New Button With {.Name = "CmCancela", .Text = "Cancelar", .Location = New Point(330, 75)}
        Controls.AddRange(New Control() {TxCopias, TxLeyenda, CmImprime, CmVista, CmPDF, CmEMail, CmCancela})
        CancelButton = CmCancela
        ClientSize = New Size(420, 110)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Name = "ZImprimeFact"
    End Sub

End Class
