Friend Partial Class ZVentascarga
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Mdb = New DAO.DBEngineClass()
        AutoCompleteDetalle = New System.Windows.Forms.AutoCompleteStringCollection()
        AutoCompleteArticulo = New System.Windows.Forms.AutoCompleteStringCollection()

        'Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents LbObs As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents LbMoneda As System.Windows.Forms.Label
    Public WithEvents LbEdicion As System.Windows.Forms.Label
    Public WithEvents LbABM As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents LbVto As System.Windows.Forms.Label
    Public WithEvents LbTP As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Agrega As System.Windows.Forms.Button
    Public WithEvents Registra As System.Windows.Forms.Button
    Public WithEvents Cancela As System.Windows.Forms.Button
    Public WithEvents CbTC As System.Windows.Forms.ComboBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents ComboIva As System.Windows.Forms.ComboBox
    Public WithEvents OptionCC As System.Windows.Forms.RadioButton
    Public WithEvents OptionOP As System.Windows.Forms.RadioButton
    Public WithEvents Image2 As System.Windows.Forms.PictureBox
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents TextIBPerc As System.Windows.Forms.TextBox
    Public WithEvents TextIvaPerc As System.Windows.Forms.TextBox
    Public WithEvents TextIva_RI As System.Windows.Forms.TextBox
    Public WithEvents TextNeto As System.Windows.Forms.TextBox
    Public WithEvents CbVen As System.Windows.Forms.ComboBox
    Public WithEvents CmIr As System.Windows.Forms.Button
    Public WithEvents CbPresup As System.Windows.Forms.ComboBox
    Public WithEvents ComboMes As System.Windows.Forms.ComboBox
    Public WithEvents MaskCuit As System.Windows.Forms.MaskedTextBox
    Public WithEvents TextProveedor As System.Windows.Forms.TextBox
    Public WithEvents CbPV As System.Windows.Forms.ComboBox
    Public WithEvents MaskNumero As System.Windows.Forms.MaskedTextBox
    Public WithEvents CbImp As System.Windows.Forms.ComboBox
    Public WithEvents CbSuc As System.Windows.Forms.ComboBox
    Public WithEvents MaskFecha As System.Windows.Forms.MaskedTextBox
    Public WithEvents TxCAE As System.Windows.Forms.TextBox
    Public WithEvents TxVtoCAE As System.Windows.Forms.TextBox
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents TextBarras As System.Windows.Forms.TextBox
    Public WithEvents CbLista As System.Windows.Forms.ComboBox
    Public WithEvents TxDescOp As System.Windows.Forms.TextBox
End Class
