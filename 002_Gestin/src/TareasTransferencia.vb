''' <summary>
''' Transfers between fund accounts (menu Transferencias). OrdenPago reads the accounts picked in
''' DGVDe and DGVA as the text of its own account list ("codigo- nombre", padding, ME and tipo), the
''' day in Maskdia plus Lblcontroli, and writes the values chosen into TextNeto. The transfer is
''' registered as a two-line entry of its own number (Rg), as TareasAsientos registers them.
''' </summary>
Friend Class TareasTransferencia
    Inherits System.Windows.Forms.Form

    Private ReadOnly ToolTip1 As New ToolTip

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub TareasTransferencia_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' Values picked in OrdenPago carry this mark until the transfer is registered.
        Marcador = Mid(UID, 3, 6)
        TextNeto.Text = Format(0, "Fixed")
        Lblcontroli.Text = "/" & Controlt
        If Month(FechaTrabajo) = Controlm And Year(FechaTrabajo) = Controla Then Maskdia.Text = Format(FechaTrabajo, "dd") Else Maskdia.Text = Format(Controldi, "dd")
        LlenaDGV(StrConexion, "Select codigo+'- '+nombre as Cuenta, '                                                                                                    '+cstr(me)+tipo as Detalle from FImppag where usa=1 and (val(tipo)<=6 or tipo='9') order by codigo", DGVDe, False)
        LlenaDGV(StrConexion, "Select codigo+'- '+nombre as Cuenta, '                                                                                                    '+cstr(me)+tipo as Detalle from FImppag where usa=1 and (val(tipo)<=6 or tipo='9') order by codigo", DGVA, False)
    End Sub

    Private Sub CmValores_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CmValores.Click
        If ControlFecha(Maskdia, ToolTip1, Maskdia.Text & Lblcontroli.Text) Then Exit Sub
        Principal.Tag = "x TransValore"
        OrdenPago.ShowDialog()
    End Sub

    Private Sub Registra_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Registra.Click
        Dim De As String = Strings.Left(DGVDe.Item("Cuenta", DGVDe.CurrentRow.Index).Value, 2), A As String = Strings.Left(DGVA.Item("ACuenta", DGVA.CurrentRow.Index).Value, 2)
        Dim TipoDe As String = Strings.Right(DGVDe.Item("Detalle", DGVDe.CurrentRow.Index).Value, 1)
        If CambioCierre() Then Exit Sub
        If ControlFecha(Maskdia, ToolTip1, Maskdia.Text & Lblcontroli.Text) Then Exit Sub
        If De = A Or Nulo(TextNeto.Text, 1) <= 0 Then
            MuestraTooltip("Elija dos cuentas distintas y un importe a transferir.", Sender, 1)
            Exit Sub
        End If
        Dim Fecha As Date = CDate(Maskdia.Text & Lblcontroli.Text)
        Dim Detalle As String = "Transferencia de " & Mid(DGVDe.Item("Cuenta", DGVDe.CurrentRow.Index).Value, 5) & " a " & Mid(DGVA.Item("ACuenta", DGVA.CurrentRow.Index).Value, 5)
        Dim Base As DAO.Database = ConectarBD(MiRuta)
        Dim Rs As DAO.Recordset = Base.OpenRecordset("Select top 1 num_fo from " & MNube & "FEmpres", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Dim Puntero As Integer = IIf(Nulo(Rs.Fields(0).Value, 1) = 9999, 1, Nulo(Rs.Fields(0).Value, 1) + 1)
        Rs.Close()
        Dim Rg As String = "Rg" & Strings.Right("    " & Puntero, 4)
        ' Values and documents leave their account on the day, marked with the entry; any other
        ' account gives a credit line. The main cash account (code 10) keeps no lines of its own.
        If TipoDe = "6" Or TipoDe = "9" Then
            Dim Qd As DAO.QueryDef = Base.CreateQueryDef("", "PARAMETERS p0 Text(255), p1 Text(255); Select baja, op from " & MNube & IIf(TipoDe = "6", "VValore", "CValore2") & " where isnull(baja) and op=p0 and imputacion=p1")
            Qd.Parameters("p0").Value = Marcador : Qd.Parameters("p1").Value = De
            Rs = Qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
            Do While Not Rs.EOF
                Rs.Edit() : Rs.Fields("baja").Value = Fecha : Rs.Fields("op").Value = Rg : Rs.Update() : Rs.MoveNext()
            Loop
            Rs.Close()
        End If
        Rs = Base.OpenRecordset("Select * from " & MNube & "FIngegr where 1=2", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        For Each Linea As Object() In New Object() {New Object() {De, 2}, New Object() {A, 4}}
            If Linea(0) <> "10" And Not (Linea(1) = 2 And (TipoDe = "6" Or TipoDe = "9")) Then
                Rs.AddNew()
                Rs.Fields("dia").Value = Fecha : Rs.Fields("modulo").Value = Rg : Rs.Fields("valor").Value = 0 : Rs.Fields("detalle").Value = Detalle
                Rs.Fields("imputacion").Value = Linea(0) : Rs.Fields("zona").Value = Linea(1) : Rs.Fields("ingreso").Value = Nulo(TextNeto.Text, 1)
                Rs.Update()
            End If
        Next
        Rs.Close()
        Dim Numera As DAO.QueryDef = Base.CreateQueryDef("", "PARAMETERS p0 Long; Update " & MNube & "FEmpres set num_fo=p0")
        Numera.Parameters("p0").Value = Puntero
        Numera.Execute()
        Base.Close()
        FechaTrabajo = Fecha
        Close()
    End Sub

    Private Sub TareasTransferencia_LocationChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub TareasTransferencia_FormClosed(ByVal Sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Values picked for a transfer that was not registered are released.
        Dim Base As DAO.Database = ConectarBD(MiRuta)
        Base.Execute("Update " & MNube & "VValore set op=Null where isnull(baja) and not isnull(op)")
        Base.Execute("Update " & MNube & "CValore2 set op=Null where isnull(baja) and not isnull(op)")
        Base.Close()
    End Sub
End Class
