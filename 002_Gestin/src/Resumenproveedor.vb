''' <summary>
''' Shows a supplier's account statement in DGV: purchases and payment orders for the supplier
''' picked in CbProv, for one period or for all of them. CambioPeríodo rebuilds a per-user work
''' table, UID &amp; "ResP", in the database at MiRuta from CCompras and CPagos. When one period is
''' shown it adds an opening-balance row and passes that balance to ArmaSaldos, then GetData loads
''' the table into the grid and totals it. Load fills the combo and restores the last choice from
''' PunteProve, and closing drops the work table and stores the choice back. While the form is still
''' loading CanFocus is false, so the combo and checkbox handlers do not rebuild, and Load's own
''' final call does it once.
''' </summary>
Friend Class Resumenproveedor
    Inherits System.Windows.Forms.Form
    Private MiSql As String

    Private Sub Cerrar_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Cerrar.Click
        Close()
    End Sub
    Private Sub ChTodos_CheckStateChanged(sender As Object, e As EventArgs) Handles ChTodos.CheckStateChanged
        If CanFocus Then CambioPeríodo()
        DGV.Focus()
    End Sub
    Private Sub CbProv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbProv.SelectedIndexChanged
        If CanFocus Then CambioPeríodo()
    End Sub
    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        Declaraciones.PintaDGV(DirectCast(sender, DataGridView), e, True)
    End Sub
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
    Private Sub Resumenproveedor_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(Principal.TSBRP.Image)
        If Not Liberado Then NoLiberado(ChTodos, Me, ToolTip1, 0)
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        ' Same layout as the customer statement: name padded to 100 characters, then the cuit at 101.
        LlenaCombo(StrConexion, "Select left(proveedor+'                                                                                                                                                                                                        ',100)+cuit+iif(isnull(cmemo),'',cmemo) from " & MNube & "CCuit order by proveedor", CbProv, 1, False)
        ' PunteProve 0 picks the first supplier after item 0 when there is one. -1 unchecks
        ' ChTodos and selects item 0. Any other value is reused as the index.
        If PunteProve = 0 Then
            If CbProv.Items.Count > 1 Then CbProv.SelectedIndex = 1 Else CbProv.SelectedIndex = 0
        ElseIf PunteProve = -1 Then
            ChTodos.Checked = False : CbProv.SelectedIndex = 0
        Else
            CbProv.SelectedIndex = PunteProve
        End If
        CambioPeríodo()
    End Sub
    Private Sub Resumenproveedor_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim NewBD As DAO.Database = ConectarBD(MiRuta)
        Try
            ' The table may already be gone, so the error is ignored and closing carries on.
            NewBD.Execute("DROP table " & UID & "ResP")
        Catch
        End Try
        PunteProve = CbProv.SelectedIndex
        NewBD.Close()
        SaleForm(Me, True)
    End Sub
    Private Sub GetData()
        ' Purchases go to haber and payment orders to debe, so the balance shows what is owed as negative.
        MiSql = "Select null as modulo, null as valor, null as vto, fecha, detalle, debe, haber, saldo, subdiario, null as obs, tipo_compr from " & UID & "ResP order by subdiario, fecha, orden, detalle, debe, haber"
        LlenaDGV(StrConexion, MiSql, DGV, False)
        ' Nulo turns the null sum of an empty table into 0.
        Lb1_0.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Debe)", ""), 0)
        Lb1_1.Text = Nulo(DGV.DataSource.Tables("table1").Compute("Sum(Haber)", ""), 0)
        StB.Items(2).Text = "Total: " & DGV.RowCount & " registros"
    End Sub
    ''' <summary>
    ''' Values go as parameters p0, p1... in the order given.
    ''' </summary>
    Private Function Consulta(ByVal BD As DAO.Database, ByVal SQL As String, ByVal ParamArray Valores() As Object) As DAO.QueryDef
        ' Every value is declared as Text(255), so numbers arrive as text and the queries compare
        ' them through val(). Two values give "PARAMETERS p0 Text(255), p1 Text(255); " followed
        ' by the SQL.
        Dim Decl As String = ""
        For N As Integer = 0 To Valores.Length - 1
            Decl &= If(N = 0, "", ", ") & "p" & N & " Text(255)"
        Next
        Consulta = BD.CreateQueryDef("", "PARAMETERS " & Decl & "; " & SQL)
        For N As Integer = 0 To Valores.Length - 1
            Consulta.Parameters("p" & N).Value = Valores(N)
        Next
    End Function
    Sub CambioPeríodo()
        Cursor.Current = Cursors.WaitCursor
        ' The period values are 0 when all periods are shown.
        Dim Saldo As Double, Cuit As String = Mid(CbProv.Text, 101, 13), Mes As Boolean = (ChTodos.CheckState = CheckState.Unchecked)
        Dim NewBD As DAO.Database = ConectarBD(MiRuta)
        Try
            NewBD.Execute("DROP table " & UID & "ResP")
        Catch
        End Try
        ' SELECT INTO creates ResP and its columns. p1 is Controli for one period, or 0 so that
        ' val([p1])=0 lets every subdiario through. orden 0 puts purchases ahead of payments that
        ' share a subdiario and date.
        Consulta(NewBD, "Select subdiario, dia as fecha, tipo_compr, nombre+ ' '+numero as detalle, bruto as haber, cdbl(0) as debe, cdbl(0) as saldo, 0 as orden, '' as modulo into [" & UID & "ResP] from " & MNube & "CCompras, Vtipoco where tipo_compr=codigo and cuit=[p0] and (val([p1])=0 or subdiario=val([p1]))", Cuit, IIf(Mes, Controli, 0)).Execute()
        NewBD.Execute("Update " & UID & "ResP set debe=null where debe=0")
        ' A negative purchase moves to debe as a positive amount. For example, bruto -150 ends up
        ' as debe 150 with haber null.
        NewBD.Execute("update " & UID & "ResP set debe=-haber, haber=null where haber<0")
        ' Payments are summed per date and order number. subdiario is built from the date text as
        ' year followed by month, so month 3 of year Y becomes Y*100+3. Controla is passed every
        ' time but only matters when p1 is not 0.
        Consulta(NewBD, "Insert into [" & UID & "ResP] Select val((right(cstr(fecha_pago),4)+ mid(cstr(fecha_pago),4,2))) as subdiario, fecha_pago as fecha, 'Orden de pago '+cstr(num_op) as detalle, iif(sum(pagos)>0,sum(pagos),null) as debe, iif(sum(pagos)<0, -sum(pagos),null) as haber, cdbl(0) as saldo, 1 as orden from " & MNube & "CPagos where cuit=[p0] and (val([p1])=0 or (month(fecha_pago)=val([p1]) and year(fecha_pago)=val([p2]))) Group by fecha_pago, num_op", Cuit, IIf(Mes, Controlm, 0), Controla).Execute()
        If Mes Then
            Dim MDato As DAO.Recordset = Consulta(NewBD, "Select sum(bruto) from " & MNube & "CCompras where subdiario<val([p0]) and cuit=[p1]", Controli, Cuit).OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
            Dim MDato1 As DAO.Recordset = Consulta(NewBD, "Select sum(pagos) from " & MNube & "CPagos where fecha_pago<[p0] and cuit=[p1]", Controldi, Cuit).OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
            ' The opening balance is the earlier payments minus the earlier purchases. Purchases
            ' of 1000 against payments of 400 give -600.
            Saldo = Nulo(MDato1.Fields(0).Value, 0) - Nulo(MDato.Fields(0).Value, 0) : MDato1.Close() : MDato.Close()
            Dim MDat As DAO.Recordset = NewBD.OpenRecordset("Select * from " & UID & "ResP", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
            ' Only detalle and saldo are set, so the row's subdiario and fecha stay null.
            MDat.AddNew()
            MDat.Fields("detalle").Value = "Saldo inicial"
            MDat.Fields("saldo").Value = Saldo
            MDat.Update() : MDat.Close()
        End If
        ' Saldo stays 0 when all periods are shown.
        ArmaSaldos("ResP", Mes, Saldo)
        Lb1_2.Text = Format(Saldo, "Fixed")
        NewBD.Close()
        ' The first 60 characters of the combo text are the supplier name.
        GetData() : Lbproveedor.Text = RTrim(Strings.Left(CbProv.Text, 60))
        Ubicarse(DGV.Columns("DGVResCDetalle").Index, -1, True, DGV, "______________ " & Controlt & " ______________", 0, "", 0, "", 0, "")
        If DGV.CurrentCell IsNot Nothing Then DGV.FirstDisplayedCell = DGV.CurrentCell
        Cursor.Current = Cursors.Default
    End Sub
End Class
