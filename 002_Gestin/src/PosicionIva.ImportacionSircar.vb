' Handlers on the PosicionIva form that open the import-parameter dialog for purchases or sales,
' pick a sales receipts zip for ProcesarImpoE, and write a perceptions export file. Every action
' runs only after VerificoPermiso passes. The export builds a temporary table named by UID from
' VVentas joined with VTipoco, reformats its columns through ArmaTXT, reads it back as
' comma-joined lines for Exporta, then drops the table and closes the connection in nested Finally
' blocks.
Imports DAO

Partial Friend Class PosicionIva
    Inherits System.Windows.Forms.Form

    Private Sub BtParámetrosImpoC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtParámetrosImpoC.Click
        If VerificoPermiso("ComprasCompra", "A", "B", ToolTip1, sender, "") Then
            PosicionIvaParametrosImporta.ShowDialog()
        End If
    End Sub

    Private Sub BtParámetrosImpoV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtParámetrosImpoV.Click
        If VerificoPermiso("VentasVenta", "A", "B", ToolTip1, sender, Microsoft.VisualBasic.Left(CbPV.Text, 4)) Then
            ' The sales dialog is the same form as the purchases one, opened on its second tab.
            PosicionIvaParametrosImporta.TabControl1.SelectedIndex = 1
            PosicionIvaParametrosImporta.ShowDialog()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If VerificoPermiso("VentasVenta", "A", "B", ToolTip1, sender, "") Then
            ' Processing stops here unless RECE is 1.
            If Not RECE = 1 Then
                MuestraTooltip("Para usar esta función debe activar la casilla 'Factura electrónica' en la pestaña 'Módulo ventas' en la Configuración de la empresa.", sender, 0)
                Exit Sub
            End If
            Label57.Text = "Buscando archivo a procesar..."
            OpenFileDialog1.InitialDirectory = MiEscPath & "\VEPs"
            OpenFileDialog1.Title = "Seleccione un archivo 'Mis Comprobantes Emitidos' válido."
            ' The filter only lists zips whose name contains the company Cuit without dashes.
            OpenFileDialog1.Filter = "Archivos zip (*.zip)|*comprobantes_consulta_csv_emitidos_*" & Replace(Cuit, "-", "") & "*.zip"
            OpenFileDialog1.FileName = ""
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ProcesarImpoE(OpenFileDialog1.FileName)
            Else
                Label57.Text = Label57.Text & " Error" & vbCrLf & "Proceso cancelado por el usuario!"
            End If
        End If
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Cursor.Current = Cursors.WaitCursor
        Dim db As Database = ConectarBD(MiRuta)
        If CbSuc.SelectedIndex = 0 Then
            ' The rate is the perception over the net times 100, rounded to 2 places, and the base
            ' is rebuilt from it; ib_perc 30 and neto 1000 give MiAlicuota 3 and MiBase 30/3*100 =
            ' 1000. A rate that rounds to 0 uses neto as the base instead of dividing by zero.
            db.Execute("Select cuit as MiCuit, cstr(dia) as MiFechaPer, numero as MiNumero, cstr(ib_perc) as MiPer, cstr(round(ib_perc/neto*100,2)) as MiAlicuota, cstr(iif(round(ib_perc/neto*100,2)=0,neto,MiPer/MiAlicuota*100)) as MiBase, condicion into " & UID & " from " & MNube & "VVentas, VTipoco where tipo_compr=codigo and subdiario=" & Controli & " order by dia")
        Else
            ' Single quotes in the branch code are doubled so they don't break the SQL literal.
            db.Execute("Select cuit as MiCuit, cstr(dia) as MiFechaPer, numero as MiNumero, cstr(ib_perc) as MiPer, cstr(round(ib_perc/neto*100,2)) as MiAlicuota, cstr(iif(round(ib_perc/neto*100,2)=0,neto,MiPer/MiAlicuota*100)) as MiBase, condicion into " & UID & " from " & MNube & "VVentas, VTipoco where tipo_compr=codigo and subdiario=" & Controli & " and sucursal='" & Replace(Microsoft.VisualBasic.Left(CbSuc.Text, 2), "'", "''") & "' order by dia")
        End If
        Dim dbRst As Recordset = Nothing
        Try

        dbRst = db.OpenRecordset("Select * from " & UID & " where MiPer<>'0'")
        ' The ArmaTXT calls rewrite the columns in place before the second query concatenates
        ' them, so they must run first.
        ArmaTXT(dbRst, "MiCuit", -1, "", "", "", False, 11, "")
        ArmaTXT(dbRst, "MiNumero", -1, "", "", "", True, 12, "")
        ArmaTXT(dbRst, "MiPer", 2, ".", "", "", False, 0, "")
        ArmaTXT(dbRst, "MiAlicuota", 2, ".", "", "", False, 0, "")
        ArmaTXT(dbRst, "MiBase", 2, ".", "", "", False, 0, "")
        dbRst.Close()
        dbRst = Nothing

        ' A negative perception gets code 102, otherwise 1. Condicion 1 maps to A, 2 to B, and any
        ' other value to C.
        dbRst = db.OpenRecordset("Select '00001,'  +  iif(cdbl(MiPer)<0,'102','1')+','  +  iif(condicion=1,'A',iif(condicion=2,'B','C'))+','  +  MiNumero+','  +  MiCuit+','  +  MiFechaPer+','  +  MiBase+','  +  MiAlicuota+','  +  MiPer+','  +  '201,913'  as exporta, '' as exporta2 from " & UID & " where MiPer<>'0' order by MiFechaPer, MiNumero", RecordsetTypeEnum.dbOpenForwardOnly)
        Exporta("Sircar_Per_" & Replace(Cuit, "-", "") & "_" & Controli, dbRst, "", True, False)
        dbRst.Close()
        dbRst = Nothing
        Finally
        If dbRst IsNot Nothing Then dbRst.Close()
        Try
        ' Dropping the table lets the next run's SELECT INTO create it again under the same UID.
        db.Execute("Drop table " & UID)
        Finally
        db.Close()
        End Try
        End Try
    End Sub

End Class
