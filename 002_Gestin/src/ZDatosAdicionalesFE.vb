Option Strict Off
Option Explicit On

'Datos adicionales de un comprobante electrónico (ProcesarCAE): comprobante asociado de una NC/ND, anulación de FCE,
'modo de transmisión de una FCE y datos de exportación. Acepta llena las variables FE...; Cancelar las deja vacías.
Friend Class ZDatosAdicionalesFE

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Acepta_Click(sender As Object, e As EventArgs) Handles Acepta.Click
        If FrameNDNC.Enabled Then
            ' El comprobante asociado se elige como "dd/mm/aaaa - TTT PPPP-NNNNNNNN - detalle".
            If CbCompAsoc.Text = "" Then MuestraTooltip("Debe indicar el comprobante asociado.", CbCompAsoc, 1) : Exit Sub
            FECCbteAsocFecha = Format(CDate(Strings.Left(CbCompAsoc.Text, 10)), "yyyyMMdd")
            FECCbteAsocTipo = CInt(Mid(CbCompAsoc.Text, 14, 3))
            FECCbteAsocPtoVta = CInt(Mid(CbCompAsoc.Text, 18, 4))
            FECCbteAsocNro = CLng(Mid(CbCompAsoc.Text, 23, 8))
            If ChAnulado.Enabled Then FEAnulaFCE = IIf(ChAnulado.Checked, "S", "N")
        End If
        If FramePyme.Enabled Then FEModoTransf = CbModoTransf.Text
        If FrameExpo.Enabled Then
            If CbPaísDestino.Text = "" Or CbCUITDestino.Text = "" Then MuestraTooltip("Debe indicar el país y el CUIT de destino.", CbPaísDestino, 1) : Exit Sub
            FETipoExpo = Trim(Strings.Left(CbTipoExpo.Text, 1))
            FEIdiomaExpo = Trim(Strings.Left(CbIdiomaExpo.Text, 1))
            FEIncoterms = Trim(Strings.Left(CbIncoterms.Text, 3))
            FEUnidadMedida = Strings.Left(CbMedida.Text, 2)
            FEPaísDestino = Trim(Split(CbPaísDestino.Text, "-")(0))
            FECUITDestino = Replace(Trim(Split(CbCUITDestino.Text, " ")(0)), "-", "")
            ' Los permisos de embarque se cargan en la grilla: uno por fila, con su país de destino.
            Dim Filas As Integer = DGV.Rows.Count - IIf(DGV.AllowUserToAddRows, 1, 0)
            FEDisponeDespacho = IIf(Filas > 0, "S", "N")
            If Filas > 0 And DGV.Enabled Then
                ReDim FEPermisos(Filas - 1)
                For f As Integer = 0 To Filas - 1
                    FEPermisos(f) = New AFIPWSClient.Wsfexv1.Permiso
                    FEPermisos(f).Id_permiso = DGV("DGVPermiso", f).Value
                    FEPermisos(f).Dst_merc = Val(DGV("DGVDestino", f).Value)
                Next
            Else
                FEPermisos = Nothing
            End If
        End If
        Close()
    End Sub

    Private Sub Cancela_Click(sender As Object, e As EventArgs) Handles Cancela.Click
        Close()
    End Sub

End Class
