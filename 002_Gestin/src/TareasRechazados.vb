''' <summary>
''' Records the rejection of a value already collected. It issues a debit note to the customer and
''' posts the counter-entry in one of three places. Command2_Click opens OrdenPago, reads the labels
''' it leaves filled, and picks the customer, the allowed voucher types and which group box is
''' visible. Registra_Click uses that visibility to choose the destination: Compras, Fondos, or the
''' value in cartera. Load must run first, since it sets the date and the parameter checks that
''' Registra enforces. Choosing a voucher type in CbTC fills the debit note number. The fields
''' FechaPago and RI, together with the form's labels, carry state between these handlers.
''' </summary>
Friend Class TareasRechazados
    ReadOnly Mdb As DAO.DBEngine = New DAO.DBEngine
    ''' <summary>
    ''' Date built from the day in Maskdia plus Controlt. It is set in Load and again each time
    ''' Maskdia validates.
    ''' </summary>
    Private FechaPago As String
    ''' <summary>
    ''' True only when the customer's tipo_prove is "RI" and CatIva is nonzero. It decides whether
    ''' the expense line in VDetall stores the net or the IVA-inclusive amount.
    ''' </summary>
    Private RI As Boolean
    ''' <summary>
    ''' Turns Enter into a TAB so data entry moves field to field. Returning True consumes the
    ''' Enter. Any other key returns False and is not handled here.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As Keys) As Boolean
        ProcessCmdKey=False
        If keyData = Keys.Enter Then
            ProcessCmdKey = True
            SendKeys.Send("{TAB}")
        End If
    End Function
    
    Private Sub Cancela_Click(Sender As Object, e As EventArgs) Handles Cancela.Click
        Close()
    End Sub

    ''' <summary>
    ''' Opens OrdenPago modally, then reads what the dialog left in LbRecibido, LbVCuit and LbOp.
    ''' LbOp is cleared first so a previous selection cannot pick the destination group box.
    ''' </summary>
    Private Sub Command2_Click(Sender As Object, e As EventArgs) Handles Command2.Click
        '― Llama para la selección del valor a devolver
        principal.Tag = "x RechValore"
        LbOp.Text = ""
        OrdenPago.ShowDialog()
        GroupBoxCompras.Enabled = True
        GroupBoxVentas.Enabled = True
        GroupBoxDatos.Enabled = True
        
        '― Si hay recibíos seleccionados, completa los datos complementarios. (caso contrario botón Cancela)
        If LbRecibido.Text <>"" Then
            ' VCobros is keyed by the date in LbRecibido and by Val of LbVCuit from its third
            ' character on. LbVCuit is then overwritten with the cuit found, so that label is both
            ' input key and output.
            Dim mibase As DAO.Database = ConectarBD(MiRuta)
            Dim miregistro As DAO.Recordset = mibase.OpenRecordset("Select cuit, proveedor from " & MNube & "VCobros where fecha_pago=#" & AFechaServer(LbRecibido.Text) & "# and num_op=" & Val(Mid(LbVCuit.Text, 3)), DAO.RecordsetTypeEnum.dbOpenSnapshot)
            'Búsqueda nombre del cliente del cobro
            If Not miregistro.EOF Then
                LbCliente.Text = miregistro.Fields(1).Value
                LbVCuit.Text = miregistro.Fields(0).Value
                miregistro.Close()
                'Busca el tipo de proveedor creado en "Datos de la Empresa"
                miregistro = mibase.OpenRecordset("Select tipo_prove from " & MNube & "VCuit where cuit='" & Replace(LbVCuit.Text, "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                ' No provider type on record, or CatIva equal to 0, offers every enabled voucher
                ' whose name contains "bito". In that case RI stays False.
                If miregistro.EOF Or CatIva = 0 Then
                    LlenaCombo(StrConexion, "Select VPVtas.codigo+'-'+vtipoco.codigo+'- '+nombre+' ('+VPVtas.detalle+')' from Vtipoco, VPVtas where vtipoco.codigo=VPVtas.tipocomp and instr(nombre,'bito') and usa=1 order by VPVtas.codigo+'-'+vtipoco.codigo+'- '+nombre+' ('+VPVtas.detalle+')'", CbTC, 2, False)
                    RI=False
                Else
                    'Salvo que el cliente sea RI les ofrece DIL o Factura C como comprobante de egreso
                    If miregistro.Fields(0).Value = "RI" Then
                        LlenaCombo(StrConexion, "Select VPVtas.codigo+'-'+vtipoco.codigo+'- '+nombre+' ('+VPVtas.detalle+')' from Vtipoco, VPVtas where vtipoco.codigo=VPVtas.tipocomp and VPVtas.tipocomp IN ('002','020','052','076','115','120','196','202') and usa=1 order by VPVtas.codigo+'-'+vtipoco.codigo+'- '+nombre+' ('+VPVtas.detalle+')'", CbTC, 2, False)
                        RI=True
                    Else
                        LlenaCombo(StrConexion, "Select VPVtas.codigo+'-'+vtipoco.codigo+'- '+nombre+' ('+VPVtas.detalle+')' from Vtipoco, VPVtas where vtipoco.codigo=VPVtas.tipocomp and VPVtas.tipocomp IN ('007','116','207') and usa=1 order by VPVtas.codigo+'-'+vtipoco.codigo+'- '+nombre+' ('+VPVtas.detalle+')'", CbTC, 2, False)
                        RI = False
                    End If
                End If
                miregistro.Close()
                
                '― Si existió previamente una transferencia a pagos 
                If Mid(LbOp.Text,12,2)="OP" Then
                    miregistro = mibase.OpenRecordset("Select cuit, proveedor from " & MNube & "CPagos where fecha_pago=#" & AFechaServer(Strings.Left(LbOp.Text,10)) & "# and num_op=" & Val(Mid(LbOp.Text,14)), DAO.RecordsetTypeEnum.dbOpenSnapshot)
                    If miregistro.EOF Then
                        ' No matching payment still leaves Compras visible. The payee name is
                        ' marked red, and the cuit and number are left empty.
                        LbCuitP.Text = "" : LbNombreP.Text = "Falta info del movimiento" : LbNombreP.BackColor = color.Red : LbNroP.Text ="" 
                    Else
                        ' The payee document number is "    -" plus the time of day padded to 8
                        ' characters. A time string starting "9:05:03" becomes "09:05:03".
                        LbCuitP.Text = miregistro.Fields(0).Value : LbNombreP.Text = miregistro.Fields(1).Value : LbNroP.Text = "    -" & Strings.Right("0" & Trim(Strings.Left(TimeOfDay,8)), 8) : LbNombreP.BackColor = LbDesc.BackColor 
                    End If
                    miregistro.Close()
                    GroupBoxFondos.Visible=False : GroupBoxFondosValores.Visible=False : GroupBoxCompras.Visible=True
                Elseif Mid(LbOp.Text,12,2)="Rg" Then
                    '― Si existió una registración en fondos
                    CbFondos.Items.Clear() : Label4.Text= LbOp.Text
                    LlenaCombo(StrConexion, "Select codigo+'- '+nombre from " & MNube & "FIngegr, FImppag where imputacion=codigo and zona=4 and dia=#" & AFechaServer(Strings.Left(LbOp.Text,10)) & "# and modulo='" & Replace(Mid(LbOp.Text,12), "'", "''") & "' group by codigo+'- '+nombre", CbFondos, 2, False)
                    ' No accounts matched that registration, so every FImppag account of tipo '1'
                    ' is offered instead.
                    If CbFondos.Items.Count=0 Then LlenaCombo(StrConexion, "Select codigo+'- '+nombre from FImppag where tipo='1'", CbFondos, 2, False)
                    GroupBoxFondos.Visible=True : GroupBoxFondosValores.Visible=False : GroupBoxCompras.Visible=False
                Else
                    ' Any other marker, including an empty LbOp, means the value is still in
                    ' cartera.
                    GroupBoxFondos.Visible=False : GroupBoxFondosValores.Visible=True : GroupBoxCompras.Visible=False
                End If
            Else : miregistro.Close() : Label4.Text="Falta info del movimiento"
            End If
            mibase.Close()
        End If
    End Sub
    Private Sub TareasRechazados_KeyDown(Sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' F4 launches the Windows calculator.
        If e.KeyCode = Keys.F4 Then Process.Start("Calc.exe") 
    End Sub

    Private Sub TareasRechazados_Load(Sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current=Cursors.WaitCursor
        ' The icon is taken from the main menu item image, and the main form becomes the owner.
        Icon = IconoDe(principal.TsmChRech.Image)
        Owner = principal
        AjustaFondo(Me, LetraGrande, True)
        
        '― Define variables generales y fecha de inicio.
        If Month(FechaTrabajo) <> Controlm Then
            If Month(Today) <> Controlm Then
                Maskdia.Text = "01"
            Else
                Maskdia.Text = Strings.Right("0" & Today.Day.ToString, 2)
            End If
        Else
            Maskdia.Text = Strings.Right("0" & FechaTrabajo.Day.ToString, 2)
        End If
        ' Controlt supplies the rest of the date after the day. The result is stored as a string
        ' and also replaces the shared FechaTrabajo.
        FechaPago = CDate(Maskdia.Text & "/" & Controlt)
        FechaTrabajo = FechaPago
        Lblcontroli.Text = "/" & Controlt

        '― Intervino el cheque
        Dim miBase As DAO.Database = ConectarBD(MiRuta)
        Dim miReg As DAO.Recordset = miBase.OpenRecordset("Select grupo+codigo, nombre from " & MNube & "VCodigo where grupo='98' and codigo='99999900'")
        ' A missing article 98/99999900 paints the label red. Registra refuses to post while
        ' either article label is red.
        If miReg.EOF Then
            LbDetF1.Text = "Defina artículo '98 99999900 - Cheque rechazado' (no gravado en IVA)" : LbDetF1.ForeColor = Color.Red
        Else
            LbDetF1.Text = miReg.Fields(0).Value & " " & miReg.Fields(1).Value : LbDetF1.ForeColor = SystemColors.ControlText
        End If
        miReg.Close()
        ' Article 98/99999910 must also exist, because Registra reads its iva rate to tax the
        ' rejection expenses.
        miReg = miBase.OpenRecordset("Select grupo+codigo, nombre from " & MNube & "VCodigo where grupo='98' and codigo='99999910'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If miReg.EOF Then
            LbDetF2.Text = "Defina artículo '98 99999910 - Gasto por rechazo de valor'" : LbDetF2.ForeColor = Color.Red
        Else
            LbDetF2.Text = miReg.Fields(0).Value & " " & miReg.Fields(1).Value : LbDetF2.ForeColor = SystemColors.ControlText
        End If
        miReg.Close()
        
        '― Si no está definida la imputación "99- A Imputar en estudio..."
        miReg = miBase.OpenRecordset("Select * from VCuenta where codigo='99'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' LbErrorCuenta becoming visible is the flag that Registra checks before posting.
        If miReg.EOF Then LbErrorCuenta.Visible=True
        miReg.Close() : miBase.Close()
    End Sub
    
    Private Sub TareasRechazados_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        SaleForm(Me,False)
    End Sub

    Private Sub TareasRechazados_LocationChanged(sender As Object, e As EventArgs) Handles MyBase.LocationChanged
        MueveForms(Me,1)
    End Sub

    Private Sub Maskdia_Enter(Sender As Object, e As System.EventArgs) Handles Maskdia.Enter
        Resaltar(ActiveControl)
    End Sub
    Private Sub Maskdia_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Maskdia.Validating
        ' A True result from ControlFecha cancels the validation and keeps focus in Maskdia. Only
        ' an accepted day updates FechaPago and FechaTrabajo.
        e.Cancel = ControlFecha(Maskdia, ToolTip1, Maskdia.Text & "/" & Controlt)
        If Not e.Cancel Then
            FechaPago = CDate(Maskdia.Text & "/" & Controlt) : FechaTrabajo = FechaPago
        End If
    End Sub

    Private Sub Registra_Click(Sender As Object, e As EventArgs) Handles Registra.Click
        Cursor.Current=Cursors.WaitCursor
        '― Post-datado del cierre del caja
        If CambioCierre() Then Exit Sub
        
        '― Validaciones previas a la registración
        If LbRecibido.Text = "" Then MuestraTooltip("No se ha seleccionado ningún valor para el proceso.",Sender,1) : Exit Sub
        If CbTC.Text = "" Then MuestraTooltip("Falta definir el punto de venta para la emisión de la nota de débito.",Sender,1) : Exit Sub
        ' A Fondos posting needs a selected adjustment account.
        If CbFondos.Text = "" And GroupBoxFondos.Visible Then MuestraTooltip("Falta definir la cuenta de ajuste en el módulo de Fondos.",Sender,1) : Exit Sub
        If Label4.Visible and GroupBoxFondos.Visible and Label4.Text="Falta info del movimiento" Then
            MuestraTooltip("No se pudieron obtener datos para completar el proceso. Verifique observaciones en cuadro de Fondos.",Sender,1) : Exit Sub
        End If
        If LbDetF1.ForeColor = Color.Red Or LbDetF2.ForeColor = Color.Red Then
            MuestraTooltip("Falta parametrización de datos para completar el proceso. Verifique observaciones en cuadro de Ventas.",Sender,1) : Exit Sub
        End If
        If LbErrorCuenta.Visible Then
            MuestraTooltip("Falta configurar la imputación '99- A imputar en estudio' en las cuentas de ingresos.",Sender,1) : Exit Sub
        End If
        
        '― Grabación en VVentas y NC VDetall
        Dim miBase As DAO.Database = ConectarBD(MiRuta)
        ' The debit note header goes into VVentas under imputation "99". Its amount is the
        ' rejected value plus the expenses typed in TextNeto_0.
        Dim miCursor As DAO.Recordset = miBase.OpenRecordset("Select * from " & MNube & "VVentas", DAO.RecordsetTypeEnum.dbOpenDynaset,DAO.RecordsetOptionEnum.dbSeeChanges)
        miCursor.AddNew()
            miCursor.Fields("subdiario").Value = Controli
            miCursor.Fields("dia").Value= Maskdia.Text & "/" & Controlt
            miCursor.Fields("cuit").Value= LbVCuit.Text
            miCursor.Fields("proveedor").Value= LbCliente.Text
            ' CbTC items are built as point of sale, "-", voucher type. With a four-character
            ' point of sale, characters 6-8 are the type, so "0003-002- ..." gives "002".
            miCursor.Fields("tipo_compr").Value= Mid(CbTC.Text,6,3)
            miCursor.Fields("numero").Value= LbNroND.Text
            miCursor.Fields("imputacion").Value= "99"
            ' The first branch by code becomes the branch of the note. The same value is reused
            ' for the Compras record.
            Dim miRegis As DAO.Recordset = miBase.OpenRecordset("Select top 1 codigo from FSucurs order by codigo", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                Dim Mysuc As String = miRegis.Fields(0).Value
            miRegis.Close()
            miCursor.Fields("sucursal").Value= Mysuc
            ' Worked amounts: a value of 1000, expenses of 100 and an iva of 21 give neto 1100,
            ' iva_ri 21 and bruto 1121. Only the expenses carry IVA.
            miCursor.Fields("neto").Value= CDbl(LbImporte.Text) + CDbl(TextNeto_0.Text)
            miRegis = miBase.OpenRecordset("Select iva from " & MNube & "VCodigo where grupo='98' and codigo='99999910'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                Dim IvaUsado As Double = miRegis.Fields(0).Value
            miRegis.Close()
            miCursor.Fields("iva_ri").Value= CDbl(TextNeto_0.Text) * IvaUsado / 100
            miCursor.Fields("iva_perc").Value= 0
            miCursor.Fields("ib_perc").Value= 0
            miCursor.Fields("gcia_perc").Value= 0
            miCursor.Fields("otros_perc").Value= 0
            miCursor.Fields("bruto").Value= CDbl(LbImporte.Text) + CDbl(TextNeto_0.Text) + CDbl(TextNeto_0.Text) * IvaUsado / 100
            miCursor.Fields("cuotas").Value= 1
            miCursor.Fields("gracia").Value= 0
            miCursor.Fields("lapso").Value= 0
            ' The seller recorded is the first code in VVende.
            miRegis = miBase.OpenRecordset("Select top 1 codigo from VVende order by codigo", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            miCursor.Fields("vende").Value= miRegis.Fields(0).Value
            miRegis.Close()
            miCursor.Fields("moneda").Value= 0
            miCursor.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        miCursor.Close()

        miCursor = miBase.OpenRecordset("Select * from " & MNube & "VDetall", DAO.RecordsetTypeEnum.dbOpenDynaset,DAO.RecordsetOptionEnum.dbSeeChanges)
        '1.Producto
        miCursor.AddNew()     
            miCursor.Fields("tipo_compr").Value = Mid(CbTC.Text,6,3)
            miCursor.Fields("numero").Value = LbNroND.Text
            miCursor.Fields("cantidad").Value = 1
            miCursor.Fields("unitario").Value = LbImporte.Text
            miCursor.Fields("importe").Value = LbImporte.Text
            miCursor.Fields("codigo").Value = "9899999900"
            miCursor.Fields("orden").Value = 1
            miCursor.Fields("detalle").Value = "Rechazo valor " & LbDesc.Text
        miCursor.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        '2.Texto
        miCursor.AddNew()     
            miCursor.Fields("tipo_compr").Value = Mid(CbTC.Text,6,3)
            miCursor.Fields("numero").Value = LbNroND.Text
            miCursor.Fields("cantidad").Value = 1
            miCursor.Fields("unitario").Value = 0
            miCursor.Fields("importe").Value = 0
            miCursor.Fields("codigo").Value = "9999999999"
            miCursor.Fields("orden").Value = 2
            miCursor.Fields("detalle").Value = "Nº " & LbNro.Text & ", Vto: " & LbVto.Text
        miCursor.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        '3.Gasto
        If Convierte(TextNeto_0.Text, 0) <> 0 Then
            miCursor.AddNew()     
                miCursor.Fields("tipo_compr").Value = Mid(CbTC.Text,6,3)
                miCursor.Fields("numero").Value = LbNroND.Text
                miCursor.Fields("cantidad").Value = 1
                ' For an RI customer the line stores the net and the rate, so 100 stays 100. For
                ' others the price already includes IVA, so 100 at 21% is stored as 121.
                If RI Then
                    miCursor.Fields("unitario").Value = TextNeto_0.Text
                    miCursor.Fields("importe").Value = TextNeto_0.Text
                    miCursor.Fields("iva").Value = IvaUsado
                Else
                    miCursor.Fields("unitario").Value = CDbl(TextNeto_0.Text) * (1 + IvaUsado/100)
                    miCursor.Fields("importe").Value = CDbl(TextNeto_0.Text) * (1 + IvaUsado/100)
                    miCursor.Fields("iva").Value = IvaUsado
                End If
                miCursor.Fields("codigo").Value = "9899999910"
                miCursor.Fields("orden").Value = 3
                miCursor.Fields("detalle").Value = "Gastos por rechazo de valor"
            miCursor.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        End If
        miCursor.Close()

        '― Numera el comprobante
        miRegis = miBase.OpenRecordset("Select top 1 num_fo from " & MNube & "FEmpres", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' The next number comes from FEmpres.num_fo and wraps from 9999 back to 1. It is saved
        ' only at the end, after every insert.
        Dim Nro As Integer = IIf(miRegis.Fields("num_fo").Value = 9999,1, miRegis.Fields("num_fo").Value + 1)
        miRegis.Close()

        '― Graba en Compras
        If GroupBoxCompras.Visible Then
            ' The Compras path posts a voucher of type "099" to the payee found earlier. It has no
            ' IVA, and its amount is the value plus the expenses in TextNeto_1.
            miCursor = miBase.OpenRecordset("Select * from " & MNube & "CCompras", DAO.RecordsetTypeEnum.dbOpenDynaset,DAO.RecordsetOptionEnum.dbSeeChanges)
            miCursor.AddNew()
                miCursor.Fields("subdiario").Value = Controli             
                miCursor.Fields("dia").Value = Maskdia.Text & "/" & Controlt
                miCursor.Fields("cuit").Value = LbCuitP.Text
                miCursor.Fields("proveedor").Value = LbNombreP.Text
                miCursor.Fields("tipo_compr").Value = "099"
                miCursor.Fields("numero").Value = LbNroP.Text
                miCursor.Fields("imputacion").Value = "99"           
                miCursor.Fields("sucursal").Value = Mysuc
                miCursor.Fields("neto").Value = CDbl(LbImporte.Text) + CDbl(TextNeto_1.Text)
                miCursor.Fields("iva_ri").Value = 0
                miCursor.Fields("iva_perc").Value = 0
                miCursor.Fields("ib_perc").Value = 0
                miCursor.Fields("gcia_perc").Value = 0
                miCursor.Fields("otros_perc").Value = 0
                miCursor.Fields("bruto").Value = CDbl(LbImporte.Text) + CDbl(TextNeto_1.Text)
                miCursor.Fields("cuotas").Value = 1
                miCursor.Fields("gracia").Value = 0
                miCursor.Fields("lapso").Value = 0
                miCursor.Fields("moneda").Value = 0
                miCursor.Fields("tc").Value = 1
                miCursor.Fields("difiere").Value = 0                  
                ' Chr(13) separates the memo into lines: the value data, its amount and the
                ' expenses.
                miCursor.Fields("memo").Value = "Por rechazo del valor " & LbDesc.Text & " Nº " & LbNro.Text & ", Vto: " & LbVto.Text & Chr(13) & "Importe del valor: " & LbImporte.Text & Chr(13) & "Importe de los gastos: " & TextNeto_1.Text
            miCursor.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            miCursor.Close()
            
        '― Si usa el módulo de Fondos
        Elseif GroupBoxFondos.Visible Then
            miCursor = miBase.OpenRecordset("Select * from " & MNube & "FIngegr", DAO.RecordsetTypeEnum.dbOpenDynaset,DAO.RecordsetOptionEnum.dbSeeChanges)
            miCursor.AddNew()
                miCursor.Fields("dia").Value = Maskdia.Text & "/" & Controlt
                ' The modulo is "Rg" plus Nro right-aligned in four characters. Str(7) is " 7",
                ' which gives "Rg   7". Command2_Click matches this layout when it reads
                ' characters 12-13 of LbOp.
                miCursor.Fields("modulo").Value = "Rg" & Strings.Right("    " & Str(Nro), 4)
                miCursor.Fields("valor").Value = LbNro.Text
                ' The detail is cut to 28 characters.
                miCursor.Fields("detalle").Value = Strings.Left("Rechazo valor " & LbDesc.Text, 28)
                miCursor.Fields("zona").Value = 4
                miCursor.Fields("imputacion").Value = "49"
                miCursor.Fields("ingreso").Value = LbImporte.Text
            miCursor.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            miCursor.AddNew()
                miCursor.Fields("dia").Value = Maskdia.Text & "/" & Controlt
                miCursor.Fields("modulo").Value = "Rg" & Strings.Right("    " & Str(Nro), 4)
                miCursor.Fields("valor").Value = LbNro.Text
                miCursor.Fields("detalle").Value = Strings.Left("Rechazo valor " & LbDesc.Text, 28)
                miCursor.Fields("zona").Value = 2
                ' Only the first two characters of the "codigo- nombre" item are stored as the
                ' account.
                miCursor.Fields("imputacion").Value = Strings.Left(CbFondos.Text, 2)
                miCursor.Fields("ingreso").Value = LbImporte.Text
            miCursor.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            miCursor.Close()

        '― Baja el valor si está en cartera
        Elseif GroupBoxFondosValores.Visible Then
            miCursor = miBase.OpenRecordset("Select * from " & MNube & "VValore where id=" & Val(LbIdValor.Text), DAO.RecordsetTypeEnum.dbOpenDynaset,DAO.RecordsetOptionEnum.dbSeeChanges)
            miCursor.Edit()
                miCursor.Fields("baja").Value= Maskdia.Text & "/" & Controlt
                miCursor.Fields("OP").Value= "Rg" & Strings.Right("    " & Str(Nro), 4)
            miCursor.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            miCursor.Close()
            miCursor = miBase.OpenRecordset("Select * from " & MNube & "FIngegr", DAO.RecordsetTypeEnum.dbOpenDynaset,DAO.RecordsetOptionEnum.dbSeeChanges)
            miCursor.AddNew()
                miCursor.Fields("dia").Value = Maskdia.Text & "/" & Controlt
                miCursor.Fields("modulo").Value = "Rg" & Strings.Right("    " & Str(Nro), 4)
                miCursor.Fields("valor").Value = LbNro.Text
                miCursor.Fields("detalle").Value = Strings.Left("Rechazo valor " & LbDesc.Text, 28)
                miCursor.Fields("zona").Value = 4
                miCursor.Fields("imputacion").Value = "49"
                miCursor.Fields("ingreso").Value = LbImporte.Text
            miCursor.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            miCursor.Close()
        End If

        ' num_fo is advanced on every registration, including the Compras path, which never uses
        ' Nro.
        miBase.Execute("Update " & MNube & "FEmpres set num_fo=" & Nro)
        miBase.Close() : Mivar = MsgBox("Los movimientos han sido registrados." & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & "¿Desea imprimir una copia de esta pantalla?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Nothing)
        ' A result of 6 is Yes, and it opens a print preview of the form.
        If Mivar = 6 then PrintForm1.PrintAction=Printing.PrintAction.PrintToPreview : PrintForm1.Print(Me, CType(0, Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.PrintOption))
        Close()
    End Sub

    Private Sub Textneto_Validating(Sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextNeto_0.Validating, TextNeto_1.Validating
        ' Each expense box is rewritten with Convierte's result on leaving the field. Registra
        ' then applies CDbl to that text.
        Sender.text = Convierte(Sender.Text,0)
    End Sub

    Private Sub CbFondos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbFondos.SelectedIndexChanged
        CbFondos.BackColor = SystemColors.Window
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CopiaPantalla(Me,ToolTip1,Nothing)
    End Sub
    
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me,True,True)
    End Sub

    ''' <summary>
    ''' Changing the voucher type recomputes the next debit note number.
    ''' </summary>
    Private Sub CbTC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbTC.SelectedIndexChanged
        CbTC.BackColor = SystemColors.Window
        Dim mibase As DAO.Database = ConectarBD(MiRuta)
        ' The query takes the highest number among VVentas notes with the same point of sale
        ' prefix and type. Only the last eight characters of each number are read, as a numeric
        ' value.
        Dim miregistro As DAO.Recordset = mibase.OpenRecordset("Select max(val(right(numero,8))) from " & MNube & "VVentas where left(numero,4)='" & Replace(Strings.Left(CbTC.Text, 4), "'", "''") & "' and tipo_compr='" & Replace(Mid(CbTC.Text, 6, 3), "'", "''") & "'", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            ' No previous note makes Nulo return 0, so numbering starts at 1. A maximum of 41
            ' gives "      42" after padding, which becomes "00000042" once spaces turn to zeros,
            ' so the note is "0003-00000042".
            LbNroND.Text = Strings.Left(CbTC.Text, 4) & "-" & Replace(Strings.Right("        " & Nulo(miregistro.Fields(0).Value, 0) + 1, 8), " ", "0", 1, -1)
        miregistro.Close : mibase.Close()
    End Sub
End Class
