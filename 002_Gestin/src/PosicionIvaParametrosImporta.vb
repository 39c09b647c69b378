'Parámetros de la importación de comprobantes de AFIP (PosicionIva): listas de CUITs de compras y excepciones de imputación y sucursal de ventas, en FEmpres.
Friend Class PosicionIvaParametrosImporta
    Inherits System.Windows.Forms.Form

    Public ToolTip1 As ToolTip
    Friend WithEvents TabControl1 As TabControl
    Public WithEvents TxNoImportaCuits, TxSiImportaCuits, TxExcDet1, TxExcDet2, TxExcDet3, TxExcDetSuc1, TxExcDetSuc2, TxExcDetSuc3 As TextBox
    Public WithEvents CbExcCta1, CbExcCta2, CbExcCta3, CbExcSuc1, CbExcSuc2, CbExcSuc3 As ComboBox
    Public WithEvents ChNoImportaCF As CheckBox
    Public WithEvents Acepta, Cancela As Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        ToolTip1 = New ToolTip : TabControl1 = New TabControl With {.Dock = DockStyle.Top, .Height = 330}
        Dim Compras As New TabPage("Compras"), Ventas As New TabPage("Ventas")
        TabControl1.TabPages.AddRange(New TabPage() {Compras, Ventas})
        TxNoImportaCuits = New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical} : TxSiImportaCuits = New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical}
        TxNoImportaCuits.SetBounds(8, 26, 560, 90) : TxSiImportaCuits.SetBounds(8, 146, 560, 90)
        ChNoImportaCF = New CheckBox With {.Text = "No importar comprobantes a consumidor final que no estén en la lista blanca", .Location = New Point(8, 248), .AutoSize = True}
        Compras.Controls.AddRange(New Control() {New Label With {.Text = "CUITs que no se importan (lista negra):", .Location = New Point(8, 8), .AutoSize = True}, TxNoImportaCuits,
            New Label With {.Text = "CUITs a consumidor final que sí se importan (lista blanca):", .Location = New Point(8, 128), .AutoSize = True}, TxSiImportaCuits, ChNoImportaCF})
        TxExcDet1 = New TextBox : TxExcDet2 = New TextBox : TxExcDet3 = New TextBox : TxExcDetSuc1 = New TextBox : TxExcDetSuc2 = New TextBox : TxExcDetSuc3 = New TextBox
        CbExcCta1 = New ComboBox : CbExcCta2 = New ComboBox : CbExcCta3 = New ComboBox : CbExcSuc1 = New ComboBox : CbExcSuc2 = New ComboBox : CbExcSuc3 = New ComboBox
        Ventas.Controls.Add(New Label With {.Text = "Detalles que contienen (separados por ';') → imputación / sucursal:", .Location = New Point(8, 8), .AutoSize = True})
        Dim Tx() As TextBox = Detalles(), Cb() As ComboBox = Cuentas()
        For i As Integer = 0 To 5
            Tx(i).SetBounds(8, 32 + i * 32, 330, 24) : Cb(i).SetBounds(348, 32 + i * 32, 220, 24) : Cb(i).DropDownStyle = ComboBoxStyle.DropDownList
            Ventas.Controls.AddRange(New Control() {Tx(i), Cb(i)})
        Next
        Acepta = New Button With {.Text = "Aceptar", .Location = New Point(400, 340)} : Cancela = New Button With {.Text = "Cancelar", .Location = New Point(490, 340)}
        Me.Controls.AddRange(New Control() {TabControl1, Acepta, Cancela})
        Me.ClientSize = New Size(590, 375) : Me.KeyPreview = True : Me.StartPosition = FormStartPosition.CenterParent : Me.FormBorderStyle = FormBorderStyle.FixedDialog : Me.Text = "Parámetros de importación de comprobantes" : Me.Name = "PosicionIvaParametrosImporta"
        For Each Campo In GetType(PosicionIvaParametrosImporta).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) ' cada control lleva el nombre de su campo
            If TypeOf Campo.GetValue(Me) Is Control AndAlso Campo.Name.StartsWith("_") Then CType(Campo.GetValue(Me), Control).Name = Campo.Name.Substring(1)
        Next
    End Sub

    ''' <summary>
    ''' Loads the settings from the first FEmpres row as a read-only snapshot and fills both tabs.
    ''' </summary>
    Private Sub PosicionIvaParametrosImporta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.Owner = PosicionIva
        AjustaFondo(Me, LetraGrande, True)
        Dim Db As DAO.Database = ConectarBD(MiRuta), Rs As DAO.Recordset = Db.OpenRecordset("Select top 1 * from " & MNube & "FEmpres", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        TxNoImportaCuits.Text = NulltoNada(Rs.Fields("NoImportaCuits").Value) : TxSiImportaCuits.Text = NulltoNada(Rs.Fields("SiImportaCuits").Value)
        ChNoImportaCF.Checked = (Val(NulltoNada(Rs.Fields("NoImportaCF").Value)) = 1)
        For i As Integer = 0 To 2
            ' Index i fills imputation detail i from ExcDet(i+1) and branch detail i+3 from
            ' ExcDetSuc(i+1), following the pairing that Detalles and Cuentas share.
            Detalles()(i).Text = NulltoNada(Rs.Fields("ExcDet" & i + 1).Value) : Detalles()(i + 3).Text = NulltoNada(Rs.Fields("ExcDetSuc" & i + 1).Value)
            ' Imputation combos list active VCuenta codes and branch combos list active FSucurs
            ' codes; each preselects its stored code.
            LlenaExcepción(Cuentas()(i), "VCuenta", NulltoNada(Rs.Fields("ExcCta" & i + 1).Value)) : LlenaExcepción(Cuentas()(i + 3), "FSucurs", NulltoNada(Rs.Fields("ExcSuc" & i + 1).Value))
        Next
        Rs.Close() : Db.Close()
    End Sub

    'Detalles de imputación 1-3 y de sucursal 1-3; sus combos en el mismo orden.
    Private Function Detalles() As TextBox()
        Return New TextBox() {TxExcDet1, TxExcDet2, TxExcDet3, TxExcDetSuc1, TxExcDetSuc2, TxExcDetSuc3}
    End Function

    Private Function Cuentas() As ComboBox()
        Return New ComboBox() {CbExcCta1, CbExcCta2, CbExcCta3, CbExcSuc1, CbExcSuc2, CbExcSuc3}
    End Function

    Private Sub LlenaExcepción(ByVal Cb As ComboBox, ByVal Tabla As String, ByVal Codigo As String)
        Cb.Items.Clear() : Cb.Items.Add("")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from " & Tabla & " where usa=1 order by codigo", Cb, 0)
        ' Items read "codigo- nombre", so stored code 03 selects the item starting "03-". An empty
        ' code, or a code with no match (FindString gives -1, raised to 0), selects the blank
        ' first entry.
        Cb.SelectedIndex = If(Codigo = "", 0, Math.Max(0, Cb.FindString(Codigo & "-")))
    End Sub

    Private Sub Acepta_Click(sender As Object, e As EventArgs) Handles Acepta.Click
        ' Opens the same first FEmpres row as an editable dynaset so the settings are written back
        ' in place.
        Dim Db As DAO.Database = ConectarBD(MiRuta), Rs As DAO.Recordset = Db.OpenRecordset("Select top 1 * from " & MNube & "FEmpres", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        Rs.Edit()
        ' CInt(True) is -1 in VB, so the flag is saved as 1 or 0, the values the Load test reads
        ' back.
        Rs.Fields("NoImportaCuits").Value = TxNoImportaCuits.Text : Rs.Fields("SiImportaCuits").Value = TxSiImportaCuits.Text : Rs.Fields("NoImportaCF").Value = CInt(ChNoImportaCF.Checked) * -1
        For i As Integer = 0 To 2
            Rs.Fields("ExcDet" & i + 1).Value = Detalles()(i).Text : Rs.Fields("ExcDetSuc" & i + 1).Value = Detalles()(i + 3).Text
            ' Only the first two characters of the combo text are saved: "03- Ventas" stores 03,
            ' and the blank entry stores an empty string, which Load maps back to the blank item.
            Rs.Fields("ExcCta" & i + 1).Value = Strings.Left(Cuentas()(i).Text, 2) : Rs.Fields("ExcSuc" & i + 1).Value = Strings.Left(Cuentas()(i + 3).Text, 2)
        Next
        Rs.Update() : Rs.Close() : Db.Close()
        Me.Close()
    End Sub

    Private Sub Cancela_Click(sender As Object, e As EventArgs) Handles Cancela.Click
        Me.Close()
    End Sub

    Private Sub PosicionIvaParametrosImporta_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaleForm(Me, False)
    End Sub
End Class
