' Computes the VAT and gross-income tax position for the selected period and shows each figure in
' labels. CambioPeríodo sums debit VAT, credit VAT, withholdings and perceptions from sales,
' collections and purchases. It then runs both Validating handlers to combine those sums with the
' prior-period balances the user typed. It also derives taxable net sales and computes
' gross-income tax, either from per-product rates or from a flat rate. Load runs CambioPeríodo
' once, and a change of rate runs it again; Exporta writes a recordset to a text file, and closing
' drops the per-user FactElect table.
Imports DAO

Partial Friend Class PosicionIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to TooltipOnDisabled by the MouseMove handler so hints can appear over disabled
    ''' controls.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Prior-period balance added into LbSaldoTec; its Validating handler always stores it as zero
    ''' or negative.
    ''' </summary>
    Public WithEvents TextIvaTant As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Prior-period balance added into LbSaldoDisp, kept zero or negative like TextIvaTant.
    ''' </summary>
    Public WithEvents TextIvaDant As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Holds LbSaldoTec plus LbSaldoDisp, rewritten by both Validating handlers.
    ''' </summary>
    Public WithEvents LbSaldo As System.Windows.Forms.Label
    Public WithEvents LbSaldoDisp As System.Windows.Forms.Label
    Public WithEvents LbRetCob As System.Windows.Forms.Label
    Public WithEvents LbIvaPerc As System.Windows.Forms.Label
    Public WithEvents LbIvaCF As System.Windows.Forms.Label
    Public WithEvents LbSaldoTec As System.Windows.Forms.Label
    Public WithEvents LbIvaDF As System.Windows.Forms.Label
    Public WithEvents TxAlicuotaIB As System.Windows.Forms.TextBox
    Public WithEvents LbSaldoIB As System.Windows.Forms.Label
    Public WithEvents LbIBRet As System.Windows.Forms.Label
    Public WithEvents LbIBPerc As System.Windows.Forms.Label
    ''' <summary>
    ''' Holds summed sales net at first, then that net minus the four excluded amounts, which is the
    ''' base for the flat gross-income rate.
    ''' </summary>
    Public WithEvents LbVentas As System.Windows.Forms.Label
    ''' <summary>
    ''' Holds the gross-income tax figure that feeds LbSaldoIB.
    ''' </summary>
    Public WithEvents Label13 As System.Windows.Forms.Label

#Region "Funciones de reporte"
    ''' <summary>
    ''' Passes every cell format request to PintaDGV with False.
    ''' </summary>
    Private Sub DGV_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)
        PintaDGV(CType(sender, DataGridView), e, False)
    End Sub

    Private Sub PosicionIva_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F4 launches the calculator and F1 opens help topic 3300 in HelpG.chm owned by the parent
        ' form.
        If e.KeyCode = System.Windows.Forms.Keys.F4 Then
            Process.Start("Calc.exe")
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3300")
        End If
    End Sub

    Public Sub PosicionIva_Load(ByVal [Sender] As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.Icon = IconoDe(Principal.TSBPosicionIva.Image)
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' Added before the branches so the "all branches" entry sits at index 0.
        CbSuc.Items.Add("Sucursal: Todas")
        LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FSucurs where usa=1 order by codigo", CbSuc, 1, False)
        ' Runs before CbPV is filled, so the figures do not depend on the point-of-sale list.
        CambioPeríodo()
        ' Lists only points of sale whose detail contains "rcel" in one of the three spellings
        ' tested.
        LlenaCombo(StrConexion, "Select distinct codigo+'- '+detalle from VPVtas where (instr(detalle,'rcel')>0 or instr(detalle,'Rcel')>0 or instr(detalle,'RCEL')>0) and usa=1 order by codigo+'- '+detalle", CbPV, 2, False)
        ' Or evaluates both settings; if either is empty, the third tab is disabled and gets a
        ' hint text.
        If GetSetting("EC Gestión" & NroEmpresa, "Settings", "CUIT", "") = "" Or GetSetting("EC Gestión" & NroEmpresa, "Settings", "ClaveF", "") = "" Then
            SSTab1.TabPages(2).Enabled = False
            SSTab1.TabPages(2).ToolTipText = "Habilite "
        Else
            SSTab1.TabPages(2).Enabled = True
        End If
        ' With no matching point of sale, the consult, invoice and Button1 actions and the combo
        ' are disabled.
        If CbPV.Items.Count = 0 Then
            BtnConsultar.Enabled = False
            Button1.Enabled = False
            BtnFacturar.Enabled = False
            CbPV.Enabled = False
        End If
    End Sub

    Public Sub PosicionIva_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim Base As Database

        Cursor.Current = Cursors.WaitCursor
        ' Errors are ignored so a failed connection or an absent table still lets SaleForm run.
        On Error Resume Next
        Base = ConectarBD(MiRuta)
        ' The UID prefix gives each user a separate table.
        Base.Execute("Drop table " & UID & "FactElect")
        Base.Close()
        SaleForm(Me, True)
    End Sub

    Private Sub PosicionIva_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub

    Private Sub PosicionIva_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, _SSTab1_TabPage2.MouseMove,
        GroupBox1.MouseMove, GroupBox2.MouseMove, Frame4.MouseMove, Frame5.MouseMove, _SSTab1_TabPage0.MouseMove, TabPage1.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub

    Private Sub Text1_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TextIvaTant.Enter, TextIvaDant.Enter, TxAlicuotaIB.Enter
        Resaltar(Sender)
    End Sub

    Private Sub Text1_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxAlicuotaIB.Validating
        ' Convierte with 1 normalises the typed rate before the full recalculation.
        Sender.Text = Convierte(TxAlicuotaIB.Text, 1)
        ' Recalculates every figure, including Label13 with the new rate.
        CambioPeríodo()
    End Sub

    Private Sub TextIvaDant_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextIvaDant.Validating
        Sender.Text = Convierte(TextIvaDant.Text, 1)
        ' A positive entry is flipped, e.g. 150 becomes -150, so the prior balance always lowers
        ' the result.
        If TextIvaDant.Text > 0 Then TextIvaDant.Text = -TextIvaDant.Text
        ' Reads LbIvaPerc and LbRetCob as filled by CambioPeríodo, e.g. -20 + -30 + -150 gives
        ' -200.00.
        LbSaldoDisp.Text = Format(CDbl(LbIvaPerc.Text) + CDbl(LbRetCob.Text) + CDbl(TextIvaDant.Text), "Fixed")
        LbSaldo.Text = Format(CDbl(LbSaldoTec.Text) + CDbl(LbSaldoDisp.Text), "Fixed")
    End Sub

    Private Sub TextIvaTant_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextIvaTant.Validating
        Sender.Text = Convierte(TextIvaTant.Text, 1)
        If TextIvaTant.Text > 0 Then TextIvaTant.Text = -TextIvaTant.Text
        ' Debit VAT is positive and credit VAT was negated in the query, e.g. 1000 + -600 + -100
        ' gives 300.00.
        LbSaldoTec.Text = Format(CDbl(LbIvaDF.Text) + CDbl(LbIvaCF.Text) + CDbl(TextIvaTant.Text), "Fixed")
        LbSaldo.Text = Format(CDbl(LbSaldoTec.Text) + CDbl(LbSaldoDisp.Text), "Fixed")
    End Sub

    ''' <summary>
    ''' An empty Ruta writes into MiRutaS, and an existing file of the same name is overwritten.
    ''' </summary>
    Private Sub Exporta(ByRef Archivo As String, ByVal rs As Recordset, Optional ByRef Ruta As String = "",
        Optional ByRef Coma As Boolean = False, Optional ByRef NoMuestra As Boolean = False)
        Dim Directorio As String
        Dim Registros As Integer
        Dim MyFile As System.IO.StreamWriter

        If Ruta <> "" Then
            On Error Resume Next
            ' A raised error or a folder that does not exist counts as a missing folder. Any other
            ' result uses Ruta exactly as given.
            Directorio = Dir(Ruta, FileAttribute.Normal)
            If Err.Number <> 0 OrElse Not System.IO.Directory.Exists(Ruta) Then
                MsgBox("La carpeta de destino especificada no existe.", MsgBoxStyle.Critical)
                Exit Sub
            Else
                Directorio = Ruta
            End If
        Else
            Directorio = MiRutaS
        End If
        MyFile = New System.IO.StreamWriter(Directorio & "\" & Archivo & ".txt", False, System.Text.Encoding.Default)
        ' An empty recordset still yields a file containing one blank line.
        If rs.EOF Then MyFile.WriteLine("")
        Do While Not rs.EOF
            ' When Coma is False, fields 0 and 1 are joined with commas turned into dots;
            ' otherwise field 0 is written unchanged. IIf evaluates both branches, so the
            ' recordset needs two fields in either case.
            MyFile.WriteLine(IIf(Coma = False, Replace(CStr(rs.Fields(0).Value), ",", ".") & Replace(CStr(rs.Fields(1).Value), ",", "."), rs.Fields(0).Value))
            Registros = Registros + 1
            rs.MoveNext()
        Loop
        ' Only this file name gets a trailing blank line.
        If Archivo = "ddjjrdet" Then
            MyFile.WriteLine("")
        End If
        MyFile.Flush()
        MyFile.Dispose()
        If NoMuestra = False Then
            ' Shows the record count and offers to open the generated file.
            Mivar = MsgBox("Se han exportado " & Registros & " registros en el archivo '" & Directorio & "\" & Archivo & ".txt'." & Chr(13) & Chr(13) & "¿Desea editar el archivo generado?", vbYesNo + vbInformation)
            If Mivar = vbYes Then Process.Start("xdg-open", """" & IO.Path.Combine(Directorio, Archivo & ".txt") & """")
        End If
    End Sub

    ''' <summary>
    ''' Reports whether MiDir exists; the message appears only when Avisa is True.
    ''' </summary>
    Public Function Controles(ByRef MiDir As String, ByRef Avisa As Boolean) As Boolean
        If System.IO.Directory.Exists(MiDir) Then
            Return True
        Else
            If Avisa Then MsgBox("La carpeta de destino es inexistente.", MsgBoxStyle.Critical)
            Return False
        End If
    End Function

    Public Sub CambioPeríodo()
        Dim myrs As Recordset
        Dim Base As Database
        Dim myrs2 As Recordset
        Dim Codigo As String
        Dim MiCampo As String
        ' Sign factor for detail lines: -1 for the listed voucher types and 1 for all others.
        MiCampo = "iif(" & MNube & "VDetall.tipo_compr IN ('003','008','013','021','053','077','095','110','112','113','114','119','197','203','208'),-1,1)"

        Base = ConectarBD(MiRuta)
        ' Controli selects the sales and purchase subdiary, while collections below filter by
        ' Controlm and Controla.
        myrs = Base.OpenRecordset("Select sum(iva_ri), sum(neto) from " & MNube & "VVentas where subdiario=" & Controli, RecordsetTypeEnum.dbOpenSnapshot)
        LbIvaDF.Text = Nulo(myrs.Fields(0).Value, 0)
        LbVentas.Text = Nulo(myrs.Fields(1).Value, 0)
        myrs.Close()
        ' Negated so withholdings suffered count as credits against the balance.
        myrs = Base.OpenRecordset("Select -sum(iva), -sum(ibrutos) from " & MNube & "VCobros where month(fecha_pago)=" & Controlm & " and year(fecha_pago)=" & Controla, RecordsetTypeEnum.dbOpenSnapshot)
        LbRetCob.Text = Nulo(myrs.Fields(0).Value, 0)
        LbIBRet.Text = Nulo(myrs.Fields(1).Value, 0)
        myrs.Close()
        ' Credit VAT and both perceptions are negated for the same reason.
        myrs = Base.OpenRecordset("Select -sum(iva_ri), -sum(iva_perc), -sum(ib_perc) from " & MNube & "CCompras where subdiario=" & Controli, RecordsetTypeEnum.dbOpenSnapshot)
        LbIvaCF.Text = Nulo(myrs.Fields(0).Value, 0)
        LbIvaPerc.Text = Nulo(myrs.Fields(1).Value, 0)
        LbIBPerc.Text = Nulo(myrs.Fields(2).Value, 0)
        myrs.Close()
        ' Must follow the label fills above, because both handlers read those labels.
        TextIvaTant_Validating(TextIvaTant, New System.ComponentModel.CancelEventArgs(False))
        TextIvaDant_Validating(TextIvaDant, New System.ComponentModel.CancelEventArgs(False))

        'Gastos según venta
        myrs = Base.OpenRecordset("Select sum(neto) from " & MNube & "VVentas where tipo_compr IN ('019','020','021') and subdiario=" & Controli, RecordsetTypeEnum.dbOpenSnapshot)
        Label33.Text = Nulo(myrs.Fields(0).Value, 0)
        myrs.Close()
        ' Only the first account group whose name contains "de uso" is used. When there is none,
        ' "AA" still fills the imputacion filters below.
        myrs = Base.OpenRecordset("Select sum(neto), codigo from " & MNube & "VVentas, VCuenta where imputacion=codigo and tipo_compr NOT IN ('019','020','021') and instr(nombre,'de uso')<>0 and subdiario=" & Controli & " group by codigo", RecordsetTypeEnum.dbOpenSnapshot)
        If myrs.EOF Then
            Label60.Text = Format(0, "Fixed")
            Codigo = "AA"
        Else
            Label60.Text = Nulo(myrs.Fields(0).Value, 0)
            Codigo = myrs.Fields(1).Value
        End If
        myrs.Close()
        ' Only the first account whose name contains "en estudio" is used.
        myrs2 = Base.OpenRecordset("Select codigo from VCuenta where instr(nombre,'en estudio')<>0", RecordsetTypeEnum.dbOpenSnapshot)
        If myrs2.EOF Then
            Label62.Text = Format(0, "Fixed")
        Else
            ' A line with condicion=1 counts as is; otherwise VAT is removed, e.g. 121 at 21 gives
            ' 100, times the sign factor. The subdiario value's first four digits must equal
            ' Controla and its last two Controlm.
            myrs = Base.OpenRecordset("Select sum(iif(condicion=1," & MNube & "VDetall.importe," & MNube & "VDetall.importe/(1+iif(isnull(iva),0,iva)/100))*" & MiCampo & ") from " & MNube & "VDetall, vtipoco, " & MNube & "VVentas, vtasiva " &
                              "where " & MNube & "VVentas.tipo_compr=vtipoco.codigo and " & MNube & "VVentas.tipo_compr=" & MNube & "VDetall.tipo_compr and " & MNube & "VVentas.numero=" & MNube & "VDetall.numero and " &
                                "iif(isnull(tasa),-1,tasa)=iif(isnull(iva),-1,iva) and val(left(cstr(subdiario),4))=" & Controla & " and val(right(cstr(subdiario),2))=" & Controlm & " " &
                                "and not isnull(tasa) and " & MNube & "VVentas.tipo_compr NOT IN ('019','020','021') and imputacion='" & Replace(myrs2.Fields(0).Value & "", "'", "''") & "' and imputacion<>'" & Replace(Codigo, "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
            Label62.Text = Nulo(myrs.Fields(0).Value, 0)
            myrs.Close()
        End If
        myrs2.Close()

        ' Same sum over all accounts except Codigo, limited to lines with null VAT matched to the
        ' vtasiva row with null rate.
        myrs = Base.OpenRecordset("Select sum(iif(condicion=1," & MNube & "VDetall.importe," & MNube & "VDetall.importe/(1+iif(isnull(iva),0,iva)/100))*" & MiCampo & ") from " & MNube & "VDetall, vtipoco, " & MNube & "VVentas, vtasiva " &
                                  "where " & MNube & "VVentas.tipo_compr=vtipoco.codigo and " & MNube & "VVentas.tipo_compr=" & MNube & "VDetall.tipo_compr and " & MNube & "VVentas.numero=" & MNube & "VDetall.numero and " &
                                    "iif(isnull(tasa),-1,tasa)=iif(isnull(iva),-1,iva) and val(left(cstr(subdiario),4))=" & Controla & " and val(right(cstr(subdiario),2))=" & Controlm & " " &
                                    "and isnull(tasa) and " & MNube & "VVentas.tipo_compr NOT IN ('019','020','021') and imputacion<>'" & Replace(Codigo, "'", "''") & "'", RecordsetTypeEnum.dbOpenSnapshot)
        Label64.Text = Nulo(myrs.Fields(0).Value, 0)
        myrs.Close()
        ' Strings convert implicitly, e.g. 10000 - 500 - 1000 - 200 - 300 gives 8000.00.
        LbVentas.Text = Format(LbVentas.Text - Label33.Text - Label60.Text - Label62.Text - Label64.Text, "Fixed")
        On Error Resume Next
        ' Ignores the error when the table is absent; On Error GoTo 0 then lets later failures
        ' raise.
        Base.Execute("Drop table " & UID & "IIBB")
        On Error GoTo 0
        ' TC is invoice net over the sum of its line amounts, e.g. 100/121, to scale line amounts
        ' down to net.
        Base.Execute("Select neto/sum(importe) as TC, " & MNube & "VVentas.tipo_compr, " & MNube & "VVentas.numero into " & UID & "IIBB from " & MNube & "VVentas, " & MNube & "VDetall where " &
                      MNube & "VVentas.numero=" & MNube & "VDetall.numero and " & MNube & "VVentas.tipo_compr=" & MNube & "VDetall.tipo_compr and subdiario=" & Controli & " group by neto, " & MNube & "VVentas.tipo_compr, " & MNube & "VVentas.numero")
        ' Applies each product's iibb rate to its scaled line amount; a detail code matches grupo
        ' joined with the product code.
        myrs = Base.OpenRecordset("Select sum(importe*iibb*TC/100) from " & MNube & "VDetall," & MNube & "VCodigo," & MNube & "VVentas, " & UID & "IIBB where " & MNube & "VVentas.tipo_compr=" & UID & "IIBB.tipo_compr and " &
                      MNube & "VVentas.numero=" & UID & "IIBB.numero and " & MNube & "VVentas.tipo_compr=" & MNube & "VDetall.tipo_compr and " & MNube & "VVentas.numero=" & MNube & "VDetall.numero and " &
                     MNube & "VDetall.codigo=grupo+" & MNube & "vcodigo.codigo and subdiario=" & Controli, RecordsetTypeEnum.dbOpenSnapshot)
        ' A zero total means no product rates apply, so the flat rate is editable. Val of the
        ' message text is 0, so the rate resets to 4; e.g. 8000 at 4 gives 320.00.
        If Nulo(myrs.Fields(0).Value, 0) = 0 Then
            TxAlicuotaIB.Enabled = True
            If Val(TxAlicuotaIB.Text) = 0 Then TxAlicuotaIB.Text = Format(4, "Fixed")
            Label13.Text = Format(LbVentas.Text * TxAlicuotaIB.Text / 100, "Fixed")
        Else
            TxAlicuotaIB.Enabled = False
            ' Replaces the rate with a message while per-product rates govern.
            TxAlicuotaIB.Text = "Ver lista de Px."
            Label13.Text = Nulo(myrs.Fields(0).Value, 0)
        End If
        myrs.Close()
        Base.Close()
        ' Retentions and perceptions are negative, e.g. 320 + -50 + -20 gives 250.00.
        LbSaldoIB.Text = Format(CDbl(Label13.Text) + CDbl(LbIBRet.Text) + CDbl(LbIBPerc.Text), "Fixed")
    End Sub
#End Region

End Class
