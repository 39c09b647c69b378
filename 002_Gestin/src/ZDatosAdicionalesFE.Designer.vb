Partial Friend Class ZDatosAdicionalesFE
    Inherits System.Windows.Forms.Form

    Friend FrameNDNC, FramePyme, FrameExpo As GroupBox
    Friend ChAnulado As CheckBox
    Friend CbCompAsoc, CbModoTransf, CbTipoExpo, CbIdiomaExpo, CbIncoterms, CbMedida, CbPaísDestino, CbCUITDestino As ComboBox
    Friend DGV As DataGridView
    Friend Label6, Label9, Label10, LbTipoCompr, LbNumero As Label
    Friend WithEvents Acepta As Button
    Friend WithEvents Cancela As Button

    'Diseño mínimo: los tres grupos empiezan deshabilitados; ProcesarCAE habilita los que corresponden al comprobante.
    Private Sub InitializeComponent()
        LbTipoCompr = New Label With {.Location = New Point(10, 8), .AutoSize = True}
        LbNumero = New Label With {.Location = New Point(80, 8), .AutoSize = True}
        FrameNDNC = New GroupBox With {.Text = "Comprobante asociado", .Location = New Point(5, 30), .Size = New Size(560, 75), .Enabled = False}
        CbCompAsoc = New ComboBox With {.Location = New Point(10, 20), .Width = 540, .DropDownStyle = ComboBoxStyle.DropDownList}
        ChAnulado = New CheckBox With {.Text = "Comprobante asociado rechazado / anulado", .Location = New Point(10, 48), .Width = 300, .Enabled = False}
        FrameNDNC.Controls.AddRange(New Control() {CbCompAsoc, ChAnulado})
        FramePyme = New GroupBox With {.Text = "Factura de crédito electrónica", .Location = New Point(5, 110), .Size = New Size(560, 50), .Enabled = False}
        CbModoTransf = New ComboBox With {.Location = New Point(10, 20), .Width = 300, .DropDownStyle = ComboBoxStyle.DropDownList}
        CbModoTransf.Items.AddRange(New Object() {"Sistema de circulación abierta", "Agente de depósito colectivo"})
        FramePyme.Controls.Add(CbModoTransf)
        FrameExpo = New GroupBox With {.Text = "Exportación", .Location = New Point(5, 165), .Size = New Size(560, 250), .Enabled = False}
        CbTipoExpo = New ComboBox With {.Location = New Point(10, 20), .Width = 260, .DropDownStyle = ComboBoxStyle.DropDownList}
        CbTipoExpo.Items.AddRange(New Object() {"1- Exportación definitiva de bienes", "2- Servicios", "4- Otros"})
        CbIdiomaExpo = New ComboBox With {.Location = New Point(280, 20), .Width = 150, .DropDownStyle = ComboBoxStyle.DropDownList}
        CbIdiomaExpo.Items.AddRange(New Object() {"1- Español", "2- Inglés", "3- Portugués"})
        Label6 = New Label With {.Text = "Incoterms:", .Location = New Point(10, 52), .AutoSize = True}
        CbIncoterms = New ComboBox With {.Location = New Point(80, 48), .Width = 80}
        CbIncoterms.Items.AddRange(New Object() {"EXW", "FCA", "FAS", "FOB", "CFR", "CIF", "CPT", "CIP", "DAT", "DAP", "DDP"})
        Label9 = New Label With {.Text = "Unidad:", .Location = New Point(170, 52), .AutoSize = True}
        CbMedida = New ComboBox With {.Location = New Point(230, 48), .Width = 200}
        CbMedida.Items.AddRange(New Object() {" 0- Sin unidad", " 1- Kilogramos", " 7- Unidades"})
        CbMedida.SelectedIndex = 2 ' the unit is sent with every line (Pro_umed): units unless another is chosen
        CbPaísDestino = New ComboBox With {.Location = New Point(10, 78), .Width = 260}
        CbCUITDestino = New ComboBox With {.Location = New Point(280, 78), .Width = 270}
        Label10 = New Label With {.Text = "Permisos de embarque:", .Location = New Point(10, 108), .AutoSize = True}
        DGV = New DataGridView With {.Location = New Point(10, 125), .Size = New Size(540, 115)}
        DGV.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "DGVPermiso", .HeaderText = "Permiso", .Width = 200})
        DGV.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "DGVDestino", .HeaderText = "País de destino"})
        FrameExpo.Controls.AddRange(New Control() {CbTipoExpo, CbIdiomaExpo, Label6, CbIncoterms, Label9, CbMedida, CbPaísDestino, CbCUITDestino, Label10, DGV})
        Acepta = New Button With {.Text = "Aceptar", .Location = New Point(400, 422)}
        Cancela = New Button With {.Text = "Cancelar", .Location = New Point(485, 422)}
        Controls.AddRange(New Control() {LbTipoCompr, LbNumero, FrameNDNC, FramePyme, FrameExpo, Acepta, Cancela})
        CancelButton = Cancela
        ClientSize = New Size(570, 455)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Name = "ZDatosAdicionalesFE"
        Text = "Datos adicionales del comprobante electrónico"
    End Sub

End Class
