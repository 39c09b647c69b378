''' <summary>
''' A statistics window that runs a set of aggregate queries over a user-chosen date range and shows
''' the results in four grids and a row of total labels. The Option1 handler points the queries at
''' either the sales tables or the purchase tables, and the Option2 handler builds a filter for all
''' records or for the single cuit in LbCuit. ProcesaGrid reads both choices from shared fields.
''' Load, the two option handlers and Command3 call it to refill everything. The Option handlers
''' skip this while the form cannot take focus, as during loading. AjustaTx and AjustaTx1 re-place
''' the total labels against their grid columns after scrolling, resizing or column width changes.
''' </summary>
Friend Class Estadísticas

  Private ReadOnly Mdb As DAO.DBEngine = New DAO.DBEngine

  Private Sub Command1_Click(ByVal Sender As Object,
                             ByVal e As EventArgs) Handles Command1.Click
    Me.Close()
  End Sub

  Private Sub Command2_Click(ByVal Sender As Object,
                             ByVal e As EventArgs) Handles Command2.Click
    ImprimePantalla(Me, True, True)
  End Sub

  Private Sub Command3_Click(ByVal Sender As Object,
                             ByVal e As EventArgs) Handles Command3.Click
    ProcesaGrid()
  End Sub

  Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
    Dim ElDGV As DataGridView = TryCast(Me.ActiveControl, DataGridView)
    ' The menu only acts on grids, so it is cancelled when focus is anywhere else.
    If ElDGV Is Nothing Then e.Cancel = True : Exit Sub
    ManejarContextMenu(ContextMenuStrip1, ElDGV)
  End Sub

  Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV1.CellFormatting, DGV2.CellFormatting, DGV3.CellFormatting, DGV4.CellFormatting
    PintaDGV(sender, e, True)
  End Sub

  Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV1.MouseUp, DGV2.MouseUp, DGV3.MouseUp, DGV4.MouseUp
    ' Focusing the clicked grid on mouse up makes it the ActiveControl, which the context menu and
    ' Ctrl+C rely on.
    sender.focus
  End Sub

  Private Sub DGV_SelectionChanged(sender As Object, e As System.EventArgs) Handles DGV1.SelectionChanged, DGV2.SelectionChanged, DGV3.SelectionChanged, DGV4.SelectionChanged
    SumaCeldas(sender, ToolTip1)
  End Sub

  Private Sub DGV1_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV1.ColumnWidthChanged
    ' Skips relabelling while the form cannot take focus, as during Load, which places the labels
    ' itself once the widths are settled.
    If Me.CanFocus Then
      AjustaTx()
    End If
  End Sub
  Private Sub DGV1_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV1.Scroll
    ' Only horizontal scrolling moves columns sideways relative to the labels.
    If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
      AjustaTx()
    End If
  End Sub

  Private Sub DGV3_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV3.ColumnWidthChanged
    If Me.CanFocus Then
      AjustaTx1()
    End If
  End Sub

  Private Sub DGV3_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV3.Scroll
    If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
      AjustaTx1()
    End If
  End Sub

  Private Sub Estadísticas_KeyDown(ByVal Sender As Object,
                                   ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    ' F4 opens the calculator and F1 opens a help topic. Ctrl+C is marked handled only when the
    ' copy succeeds, so the key keeps its default handling otherwise.
    If e.KeyCode = Keys.F4 Then
      Process.Start("Calc.exe")
    ElseIf e.KeyCode = Keys.F1 Then
      Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3220")
    ElseIf e.KeyCode = Keys.C And e.Control Then
      If CopiaCeldasDGV(Me.ActiveControl) = True Then
        e.Handled = True
      End If
    End If
  End Sub
  Private Sub Estadísticas_Load(ByVal Sender As Object,
                                ByVal e As EventArgs) Handles MyBase.Load
    Windows.Forms.Cursor.Current = Cursors.WaitCursor

    Me.Icon = IconoDe(Principal.TSBEstadisticas.Image)

    Me.Owner = Principal

    AjustaFondo(Me, LetraGrande, True)

    ' The widest possible range, so the first query covers every record.
    MaskFecha_0.Text = "01/01/1900" : MaskFecha_1.Text = "31/12/9999"
    ProcesaGrid()

    ' Switching to Fill and then back to NotSet leaves the column at the filled width but lets the
    ' user resize it afterwards.
    DGV1.Columns.Item("DGV1Expr1000").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    DGV1.Columns.Item("DGV1Expr1000").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    DGV3.Columns.Item("DGV3a").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    DGV3.Columns.Item("DGV3a").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    DGV4.Columns.Item("DGV4Expr1000").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    DGV4.Columns.Item("DGV4Expr1000").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

    ' Gives DGV2's first column the same width as DGV4's, after DGV4 has been filled.
    DGV2.Columns.Item("DGV2Expr1000").Width = DGV4.Columns.Item("DGV4Expr1000").Width

    AjustaTx()
    AjustaTx1()

    DGV1.Focus()

  End Sub
  Private Sub Estadísticas_FormClosed(ByVal Sender As Object,
                                      ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    SaleForm(Me, True)
  End Sub
  Private Sub Estadísticas_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
    MueveForms(Me, 1)
  End Sub
  Private Sub Estadísticas_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove, Frame1.MouseMove, Frame2.MouseMove, Frame3.MouseMove
    TooltipOnDisabled(sender, e, ToolTip1, Me)
  End Sub
  Private Sub Estadísticas_ResizeEnd(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd
    AjustaTx()
    AjustaTx1()
  End Sub

  Private Sub MaskFecha_Enter(ByVal Sender As Object,
                              ByVal e As System.EventArgs) Handles MaskFecha_0.Enter, MaskFecha_1.Enter
    Resaltar(Sender)
  End Sub
  Private Sub MaskFecha_Validating(ByVal Sender As Object,
                                   ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskFecha_0.Validating, MaskFecha_1.Validating
    e.Cancel = ControlFecha(Sender, ToolTip1, "")
  End Sub

  ''' <summary>
  ''' These fields hold the table names for the sales or purchase side, set by the Option1 handler
  ''' and read by ProcesaGrid.
  ''' </summary>
  Dim VarMódulo1 As String, VarMódulo2 As String, VarMódulo3 As String
  Private Sub Option1_CheckedChanged(ByVal Sender As Object,
                                     ByVal e As System.EventArgs) Handles Option1_0.CheckedChanged, Option1_1.CheckedChanged
    If Option1_0.Checked Then
      ' The sales side uses the V tables and the purchase side uses the C tables, all prefixed
      ' with MNube.
      VarMódulo1 = MNube & "VVentas" : VarMódulo2 = MNube & "VCobros" : VarMódulo3 = MNube & "VValore"
      Lbcuenta.Text = "Estadísticas de ventas" : Label9.Text = "Estadísticas de cobranzas"
      DGV2.Columns("DGV2Expr1000").HeaderText = "Artículos más vendidos"
      DGV4.Columns("DGV4Expr1000").HeaderText = "Valores recibidos"
    Else
      VarMódulo1 = MNube & "CCompras" : VarMódulo2 = MNube & "CPagos" : VarMódulo3 = MNube & "CValore"
      Lbcuenta.Text = "Estadísticas de compras" : Label9.Text = "Estadísticas de pagos"
      DGV2.Columns("DGV2Expr1000").HeaderText = "Artículos más comprados"
      DGV4.Columns("DGV4Expr1000").HeaderText = "Valores entregados"
    End If
    If Me.CanFocus Then ProcesaGrid()
  End Sub
  ''' <summary>
  ''' Refills all labels and grids from the database for the current side, filter and dates. The
  ''' database opened here is closed in Finally, together with the per-user temporary table.
  ''' </summary>
  Public Sub ProcesaGrid()
    Cursor.Current = Cursors.WaitCursor

    Dim db As DAO.Database = ConectarBD(MiRuta)
    Try

    ' The last column shows the largest amount, or the most negative one when all amounts are
    ' below zero. For example, -5 and -20 give -20, while -30 and 10 give 10.
    Dim rs As DAO.Recordset = db.OpenRecordset("Select sum(bruto), count(bruto), avg(bruto), " _
                                             & "iif(max(bruto)<0, min(bruto),max(bruto)) from " & VarMódulo1 _
                                             & " where " & VarFiltro & " and dia>=#" & AFechaServer(MaskFecha_0.Text) _
                                             & "# and dia<=#" & AFechaServer(MaskFecha_1.Text) & "#", DAO.RecordsetTypeEnum.dbOpenSnapshot)
    LbEst_0.Text = Nulo(rs.Fields(0).Value, 0)
    LbEst_2.Text = Int(CDbl(Nulo(rs.Fields(1).Value, 0)))
    LbEst_3.Text = Nulo(rs.Fields(2).Value, 0)
    LbEst_5.Text = Nulo(rs.Fields(3).Value, 0)

    ' The grand total from rs is written into this SQL text as the divisor for each group's share,
    ' so rs is closed only after this call.
    LlenaDGV(StrConexion, "Select tipo_compr+'- '+nombre, sum(bruto), sum(bruto)/" & Invierte(Nulo(rs.Fields(0).Value, 0)) & ", count(bruto), " _
           & "avg(bruto), iif(max(bruto)<0, min(bruto),max(bruto)) from " & VarMódulo1 & ", vtipoco where " & VarMódulo1 _
           & ".tipo_compr=vtipoco.codigo and " & VarFiltro & " and dia>=#" & AFechaServer(MaskFecha_0.Text) _
           & "# and dia<=#" & AFechaServer(MaskFecha_1.Text) _
           & "# group by tipo_compr+'- '+nombre", DGV1, False)
    rs.Close()

    'Caluladora de los artículos más vendidos.......................................................................
    If Option1_0.Checked Then
      ' Cantidad is replaced by 1 when it is 0, which avoids division by zero. A line with importe
      ' 50 and cantidad 0 counts as a unit price of 50.
      LlenaDGV(StrConexion, "Select " & MNube & "vdetall.codigo+'- '+" & MNube & "vcodigo.nombre, " _
             & "sum(cantidad), sum(importe), avg(importe/iif(cantidad=0,1,cantidad)), max(importe/iif(cantidad=0,1,cantidad)), " _
             & "min(importe/iif(cantidad=0,1,cantidad)) from " & MNube & "VDetall, " & MNube & "VCodigo, " & MNube & "VVentas where " _
             & MNube & "vdetall.codigo=" & MNube & "vcodigo.grupo+" & MNube & "vcodigo.codigo and " & MNube & "VVentas.tipo_compr=" _
             & MNube & "vdetall.tipo_compr and " & MNube & "VVentas.numero=" & MNube & "vdetall.numero and " & VarFiltro & " and dia>=#" _
             & AFechaServer(MaskFecha_0.Text) & "# and dia<=#" & AFechaServer(MaskFecha_1.Text) & "# group by " _
             & MNube & "vdetall.codigo+'- '+" & MNube & "vcodigo.nombre order by sum(importe) desc", DGV2, False)
    Else
      ' The purchase side reads stock movements and always filters by the cuit in LbCuit, whatever
      ' VarFiltro holds.
      LlenaDGV(StrConexion, "Select right(" & MNube & "SStock.codigo,8)+'- '+nombre, sum(cantidad), sum(cantidad*importe), " _
             & "avg(importe), max(importe), min(importe) from " & MNube & "SStock, " & MNube & "VCodigo where " & MNube _
             & "SStock.codigo=" & MNube & "VCodigo.grupo+" & MNube & "VCodigo.codigo and cuit='" & Replace(LbCuit.Text, "'", "''") & "' and fecha>=#" _
             & AFechaServer(MaskFecha_0.Text) & "# and fecha<=#" & AFechaServer(MaskFecha_1.Text) & "# group by right(" _
             & MNube & "SStock.codigo,8)+'- '+nombre order by sum(cantidad*importe) desc", DGV2, False)
    End If

    'Estadísticas de pagos.
    rs = db.OpenRecordset("Select sum(pagos), sum(datediff('d',dia,fecha_pago))/count(pagos) from " & VarMódulo2 _
                        & " where " & VarFiltro & " and fecha_pago>=#" & AFechaServer(MaskFecha_0.Text) _
                        & "# and fecha_pago<=#" & AFechaServer(MaskFecha_1.Text) & "#", DAO.RecordsetTypeEnum.dbOpenSnapshot)

    ' The payment total ends up in LbEst_1.
    LbEst_1.Text = Nulo(rs.Fields(0).Value, 0)
    ' LbEst_6 starts at 0 because the loop below adds each imputation's operation count to it.
    LbEst_6.Text = 0 : LbEst_7.Text = Format(0, "Fixed")
    LbEst_8.Text = Format(CDbl(Nulo(rs.Fields(1).Value, 0)), "F0")
    ' The side's total minus payments in the period, formatted with two decimals.
    LbEst_4.Text = Format(LbEst_0.Text - Nulo(rs.Fields(0).Value, 0), "Fixed")

    ' Creates the temporary table UID & "Info" with columns a to f. Columns d and e start as zero
    ' placeholders that the loop fills. Groups whose payments add up to zero are left out.
    db.Execute("Select imputac+'- '+nombre as a, sum(pagos) as b, sum(pagos)/" & Invierte(Nulo(rs.Fields(0).Value, 0)) _
             & " as c, 0 as d, 0.00 as e, sum(fecha_pago-dia)/count(pagos) as f into " & UID & "Info from " & VarMódulo2 & _
               ", FImppag where " & VarMódulo2 & ".imputac=FImppag.codigo and " & VarFiltro & "" & "  and fecha_pago>=#" _
             & AFechaServer(MaskFecha_0.Text) & "# and fecha_pago<=#" & AFechaServer(MaskFecha_1.Text) & "# group by imputac+'- '+nombre having sum(pagos)<>0")
    rs.Close()

    ' Opened as a dynaset so that each row can be edited in place.
    rs = db.OpenRecordset(UID & "Info", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
    Dim rs1 As DAO.Recordset
    While Not rs.EOF
      ' Takes the first two characters of column a as the imputation code and counts its distinct
      ' num_op groups with a non-zero sum.
      rs1 = db.OpenRecordset("Select num_op, sum(pagos) from " & VarMódulo2 & " where imputac='" & Microsoft.VisualBasic.Left(rs.Fields(0).Value, 2) & "' and " & VarFiltro & " and fecha_pago>=#" & AFechaServer(MaskFecha_0.Text) & "# and fecha_pago<=#" & AFechaServer(MaskFecha_1.Text) & "# group by num_op having sum(pagos)<>0", DAO.RecordsetTypeEnum.dbOpenSnapshot)
      rs.Edit()
      ' A DAO snapshot's RecordCount is only complete after moving to the last record. The EOF
      ' check avoids MoveLast on an empty result.
      If Not rs1.EOF Then rs1.MoveLast()
      rs.Fields(3).Value = rs1.RecordCount : LbEst_6.Text += rs1.RecordCount
      ' Column e is the average per operation. For example, b = 900 with d = 3 gives 300.
      rs.Fields(4).Value = rs.Fields(1).Value / rs.Fields(3).Value
      rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
      rs.MoveNext() : rs1.Close()
    End While

    rs.Close()

    ' Guards against division by zero when there were no operations. Otherwise LbEst_7 is the
    ' overall payment per operation.
    If LbEst_6.Text <> 0 Then LbEst_7.Text = Format(LbEst_1.Text / LbEst_6.Text, "Fixed")

    LlenaDGV(StrConexion, "Select * from " & UID & "Info order by a", DGV3, False)

    If Option1_0.Checked Then
      ' Values are matched to collections by date and by the last four characters of modulo
      ' against num_op padded with spaces. For example, num_op 12 becomes "  12". Only modulo
      ' codes starting with OC are counted, and the column shows the days between dia and vto.
      LlenaDGV(StrConexion, "Select imputacion+'- '+nombre, sum(vto-" & VarMódulo3 & ".dia)/count(" & VarMódulo3 & ".dia), max(vto-" _
             & VarMódulo3 & ".dia), count(" & VarMódulo3 & ".dia) from " & VarMódulo3 & ", FImppag, " & VarMódulo2 & " where " _
             & VarMódulo3 & ".dia=fecha_pago and right(modulo,4)=right('   '+cstr(num_op),4) and left(modulo,2)='OC' and imputacion=codigo and " _
             & VarFiltro & " and " & VarMódulo3 & ".dia>=#" & AFechaServer(MaskFecha_0.Text) & "# and " & VarMódulo3 & ".dia<=#" _
             & AFechaServer(MaskFecha_1.Text) & "# group by imputacion+'- '+nombre", DGV4, False)
    Else
      ' The purchase side measures the days between dia and baja for OP values, always filtered by
      ' LbCuit's cuit.
      LlenaDGV(StrConexion, "Select banco+'- '+nombre, sum(baja-" & MNube & "CValore.dia)/count(" & MNube & "cvalore.dia), max(baja-" & MNube & "CValore.dia), count(" _
             & MNube & "cvalore.dia) from " & MNube & "CValore, FImppag, " & MNube & "CPagos where " & MNube & "CValore.dia=fecha_pago and " _
             & "right(modulo,4)=right('   '+cstr(num_op),4) and left(modulo,2)='OP' and banco=codigo and " & MNube & "CValore.dia>=#" _
             & AFechaServer(MaskFecha_0.Text) & "# and " & MNube & "CValore.dia<=#" & AFechaServer(MaskFecha_1.Text) & "# and cuit='" & Replace(LbCuit.Text, "'", "''") & "' group by banco+'- '+nombre", DGV4, False)
    End If

    Finally
      ' The drop error is ignored, so Finally still closes the database when the table was never
      ' created.
      Try
        db.Execute("Drop table " & UID & "Info")
      Catch
      End Try
      db.Close()
    End Try

  End Sub

  ''' <summary>
  ''' A SQL condition placed inside every ProcesaGrid query. "1=1" matches all rows, and otherwise
  ''' rows are limited to LbCuit's cuit with quotes doubled.
  ''' </summary>
  Dim VarFiltro As String
  Private Sub Option2_CheckedChanged(ByVal Sender As Object,
                                     ByVal e As System.EventArgs) Handles Option2_0.CheckedChanged, Option2_1.CheckedChanged
    If Option2_0.Checked Then
      VarFiltro = "1=1"
    Else
      VarFiltro = "cuit='" & Replace(LbCuit.Text, "'", "''") & "'"
    End If
    If Me.CanFocus Then ProcesaGrid()
  End Sub

  ''' <summary>
  ''' Places each DGV1 total label against its matching column through UbicaTx.
  ''' </summary>
  Private Sub AjustaTx()
    UbicaTx(DGV1, "DGV1Expr1001", LbEst_0)
    UbicaTx(DGV1, "DGV1Expr1003", LbEst_2)
    UbicaTx(DGV1, "DGV1Expr1004", LbEst_3)
    UbicaTx(DGV1, "DGV1Expr1005", LbEst_5)
  End Sub
  Private Sub AjustaTx1()
    UbicaTx(DGV3, "DGV3b", LbEst_1)
    UbicaTx(DGV3, "DGV3d", LbEst_6)
    UbicaTx(DGV3, "DGV3e", LbEst_7)
    UbicaTx(DGV3, "DGV3f", LbEst_8)

    ' LbEst_4 copies LbEst_1's width and position, so the difference lines up under the payment
    ' total column.
    LbEst_4.Width = LbEst_1.Width : LbEst_4.Left = LbEst_1.Left
  End Sub
  Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
    CopiaCeldasDGV(Me.ActiveControl)
  End Sub
  Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    CopiaPantalla(Me, ToolTip1, Nothing)
  End Sub
End Class
