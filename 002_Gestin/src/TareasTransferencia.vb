''' <summary>
''' Transfers between fund accounts (menu Transferencias). OrdenPago reads the accounts picked in
''' DGVDe and DGVA as the text of its own account list ("codigo- nombre", padding, ME and tipo), the
''' day in Maskdia plus Lblcontroli, and writes the values chosen into TextNeto.
''' </summary>
Friend Class TareasTransferencia
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub TareasTransferencia_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        Lblcontroli.Text = "/" & Controlt
        If Month(FechaTrabajo) = Controlm And Year(FechaTrabajo) = Controla Then Maskdia.Text = Format(FechaTrabajo, "dd") Else Maskdia.Text = Format(Controldi, "dd")
        LlenaDGV(StrConexion, "Select codigo+'- '+nombre as Cuenta, '                                                                                                    '+cstr(me)+tipo as Detalle from FImppag where usa=1 and (val(tipo)<=6 or tipo='9') order by codigo", DGVDe, False)
        LlenaDGV(StrConexion, "Select codigo+'- '+nombre as Cuenta, '                                                                                                    '+cstr(me)+tipo as Detalle from FImppag where usa=1 and (val(tipo)<=6 or tipo='9') order by codigo", DGVA, False)
    End Sub
End Class
