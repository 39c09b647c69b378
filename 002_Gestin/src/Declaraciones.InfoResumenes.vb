' Holds shared state for licence and period checks and for positioning customer or supplier
' summaries, plus two routines that use it. LlamaInfoProv finds where a CUIT sits among accounts
' ordered by proveedor and stores that in PunteProve or PunteCliente. It then opens the matching
' summary form and calls Ubicarse to locate a row by date and amount. Error1 gathers warning lines
' into the Tag of a toolbar button and shows the button only when some warning exists. It reads
' Caducadi, Ultimocierre, Liberado and Limite, so these must be set before it runs.
Partial Module Declaraciones

    Public Vencidos As Long
    Public Liberado As Boolean
    Public Limite As Integer
    Public Caducadi As Date
    Public Ultimocierre As Date
    Public Cuit As String
    Public PunteProve As Short
    Public PunteCliente As Short

    Public Sub LlamaInfoProv(ByRef Tipo As String, ByRef Cuit As String, ByRef UbicaDia As String, ByVal UbicaImporte As String, ByVal UbicaTipo As Byte)
        Dim BasePath As String, DB As DAO.Database, RS As DAO.Recordset
        Select Case Tipo
            Case "OP"
                BasePath = Declaraciones.MiRuta
                DB = ConectarBD(BasePath)
                ' The subquery counts accounts whose proveedor sorts before the matched one,
                ' giving a zero-based position: with two accounts ahead of it, RowNo is 2. Quotes
                ' in Cuit are doubled so the SQL literal stays valid.
                RS = DB.OpenRecordset("Select (select count(*) from " & MNube & "CCuit where proveedor<A.proveedor) as RowNo from " & MNube & "CCuit as A where A.cuit='" & Replace(Cuit, "'", "''") & "' order by proveedor")
                PunteProve = RS(0).Value
                RS.Close()
                DB.Close()
                ' A position of zero is stored as -1, so the first account is never recorded as 0.
                If PunteProve = 0 Then PunteProve = -1
                Resumenproveedor.StartPosition = FormStartPosition.Manual
                MuestraForm(Resumenproveedor)
                ' UbicaImporte is a string compared as a number. A positive amount is searched in
                ' Debe when UbicaTipo is 0 and in Haber otherwise. A negative amount is negated
                ' and searched in the other column, so "-150" with UbicaTipo 0 looks for 150 under
                ' Haber.
                If UbicaImporte > 0 Then
                    Ubicarse(Resumenproveedor.DGV.Columns.Item("DGVResCfecha").Index, -1, True, Resumenproveedor.DGV, UbicaDia, Resumenproveedor.DGV.Columns.Item("DGVResC" & IIf(UbicaTipo = 0, "Debe", "Haber")).Index, UbicaImporte, 0, "", 0, "")
                Else
                    Ubicarse(Resumenproveedor.DGV.Columns.Item("DGVResCfecha").Index, -1, True, Resumenproveedor.DGV, UbicaDia, Resumenproveedor.DGV.Columns.Item("DGVResC" & IIf(UbicaTipo = 0, "Haber", "Debe")).Index, -UbicaImporte, 0, "", 0, "")
                End If

            Case "OC"
                BasePath = Declaraciones.MiRuta
                DB = ConectarBD(BasePath)
                ' Same position query on the customer table, still keyed on its proveedor column.
                RS = DB.OpenRecordset("Select (select count(*) from " & MNube & "VCuit where proveedor<A.proveedor) as RowNo from " & MNube & "VCuit as A where A.cuit='" & Replace(Cuit, "'", "''") & "' order by proveedor")
                PunteCliente = RS(0).Value
                RS.Close()
                DB.Close()
                If PunteCliente = 0 Then PunteCliente = -1
                ZResumenCliente.StartPosition = FormStartPosition.Manual
                MuestraForm(ZResumenCliente)
                ' An empty amount skips positioning and leaves the form where MuestraForm left it.
                If UbicaImporte <> "" Then
                    If UbicaImporte > 0 Then
                        Ubicarse(ZResumenCliente.DGV.Columns.Item("DGVResCfecha").Index, -1, True, ZResumenCliente.DGV, UbicaDia, ZResumenCliente.DGV.Columns.Item("DGVResC" & IIf(UbicaTipo = 0, "Debe", "Haber")).Index, UbicaImporte, 0, "", 0, "")
                    Else
                        Ubicarse(ZResumenCliente.DGV.Columns.Item("DGVResCfecha").Index, -1, True, ZResumenCliente.DGV, UbicaDia, ZResumenCliente.DGV.Columns.Item("DGVResC" & IIf(UbicaTipo = 0, "Haber", "Debe")).Index, -UbicaImporte, 0, "", 0, "")
                    End If
                End If

        End Select
    End Sub

    Public Sub Error1()
        Dim RS As DAO.Recordset, dias As Integer, btnTool As ToolStripButton
        btnTool = Principal.TlbAtención
        ' The Tag is cleared first, so it holds only this run's messages.
        btnTool.Tag = ""
        ' Once past Caducadi, only the update notice is given and every other check is skipped.
        If Today > Caducadi Then
            btnTool.Tag = "● Su sistema EC-Gestión necesita actualizarse. Puede hacerlo desde el menú 'Sistema', 'Actualizar sistema'." & vbCr
        Else
            ' Warns during the 20 days before Caducadi.
            If Today > Date.FromOADate(Caducadi.ToOADate - 20) Then btnTool.Tag = "● Su sistema EC-Gestión está próximo a vencer (" & Caducadi & "). Actualice seleccionando el menú 'Sistema', 'Actualizar sistema'." & vbCr
            ' The closing and due-date checks run only when Liberado is set.
            If Liberado Then
                'para comprobar si el ultimo cierre es antiguo 
                If Today > Date.FromOADate(Ultimocierre.ToOADate + 34) Then
                    btnTool.Tag = btnTool.Tag & "● Hace " & CStr((Today - Ultimocierre).TotalDays) & " días que no efectúa un cierre mensual." & vbCr
                End If
                ' Limite is read as a yyyymm number. Each year of gap adds 88 to the raw yyyymm
                ' difference, so subtracting 88 per year gives the months elapsed minus 2. From
                ' month 1 to month 5 of one year, 4 minus 2 gives 2 periods to close.
                dias = Val(Year(Today) & Right("0" & Month(Today), 2)) - Limite - ((Val(Year(Today)) - Val(Left(Limite, 4))) * 88 + 2)
                If dias > 0 Then btnTool.Tag = btnTool.Tag & "● Debe cerrar " & dias & " periodo/s para estar al día en su labor." & vbCr
                'comprueba si hay comprobantes de ventas vencidos
                Dim DB As DAO.Database
                DB = ConectarBD(MiRuta)
                ' Sales documents with usa=1 due within 30 days are listed. A blank sucursal
                ' matches every branch row, and DISTINCT collapses those duplicates because the
                ' branch name is then blank.
                RS = DB.OpenRecordset("Select distinct vtipoco.nombre, VPVtas.codigo, iif(VPVtas.sucursal='','',FSucurs.nombre), VPVtas.vto from VPVtas, vtipoco, FSucurs where tipocomp=vtipoco.codigo and (sucursal=FSucurs.codigo or sucursal='') and VPVtas.usa=1 and vto<#" & AFechaServer(Date.FromOADate(Today.ToOADate + 30)) & "#", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                ' On a DAO snapshot, RecordCount is complete only after MoveLast.
                If Not RS.EOF Then RS.MoveLast()
                Vencidos = RS.RecordCount
                If Vencidos > 0 Then
                    btnTool.Tag = btnTool.Tag & "● Existen comprobantes de ventas que están vencidos o próximos a vencer:" & vbCr
                    RS.MoveFirst()
                    Do Until RS.EOF
                        ' The branch text is omitted when the name is blank.
                        btnTool.Tag = btnTool.Tag & "   - " & RS(0).Value & ", Cº " & RS(1).Value & IIf(RS(2).Value = "", "", ", sucursal " & RS(2).Value) & ", vto.: " & CStr(RS(3).Value) & vbCr
                        RS.MoveNext()
                    Loop
                End If
                RS.Close()
                ' Lists values with no baja date that are due within 10 days.
                RS = DB.OpenRecordset("Select nombre, detalle, endosante, vto from " & MNube & "VValore, FImppag where imputacion=codigo and isnull(baja) and vto<#" & AFechaServer(Date.FromOADate(Today.ToOADate + 10)) & "#", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                If Not RS.EOF Then RS.MoveLast()
                Vencidos = RS.RecordCount
                If Vencidos > 0 Then
                    btnTool.Tag = btnTool.Tag & "● Existen valores que están vencidos o próximos a vencer:" & vbCr
                    RS.MoveFirst()
                    Do Until RS.EOF
                        btnTool.Tag = btnTool.Tag & "   - " & RS(0).Value & ", " & RS(1).Value & ", " & RS(2).Value & ", vto.: " & CStr(RS(3).Value) & vbCr
                        RS.MoveNext()
                    Loop
                End If
                RS.Close()
                DB.Close()
            End If
        End If
        ' The button is visible only when at least one message was added.
        If btnTool.Tag = "" Then btnTool.Visible = False Else btnTool.Visible = True
        btnTool = Nothing
    End Sub

End Module
