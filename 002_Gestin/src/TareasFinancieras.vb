' Drives a loan and interest calculator form with three independent tools. The first solves one
' unknown from monthly rate, day count, periodic amount, present value and future value. The
' second compares a day-indexed cash flow against a monthly rate to report net value and return.
' The third builds a French-system amortisation schedule in the temporary table UID & "CF", which
' GetData rebuilds, the grid displays, Command11 prints and FormClosed drops. Converting a monthly
' rate in Text10 refreshes the equivalent nominal and effective annual rates, and several buttons
' reuse those Validating handlers to keep the rate boxes in step.
Imports System.ComponentModel
Imports DAO

Friend Class TareasFinancieras
    Private ReadOnly Mdb As DAO.DBEngine = New DAO.DBEngineClass
    ''' <summary>
    ''' Enter acts like Tab on every control except buttons, so typing a value and pressing Enter
    ''' moves to the next box while a focused button still clicks on Enter.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Dim handled As Boolean
        If keyData = Keys.Enter Then
            If TryCast(ActiveControl, Button) Is Nothing Then
                handled = True
                SendKeys.Send("{TAB}")
            End If
        End If
        Return handled
    End Function
    Public Overrides Function ValidateChildren() As Boolean
        ' Mono's Close checks every box of the window: an empty number of instalments threw in another box's check.
        Return ValidaActivo(Me)
    End Function
    Private Sub Command1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Solves the monthly rate from instalment count (Text12), instalment (Text13) and principal
    ''' (Text14), using 10% as the starting guess. The payment is negated so principal and payments
    ''' have opposite signs. The percent result is copied to Text10 so the annual equivalents
    ''' follow, and the schedule is then rebuilt. Any conversion or solver failure jumps to the
    ''' tooltip.
    ''' </summary>
    Private Sub Command10_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command10.Click
        On Error GoTo L0
        Text16.Text = Format(Rate(CDbl(Text12.Text), -CDbl(Text13.Text), CDbl(Text14.Text), 0, DueDate.EndOfPeriod, 1 / 10) * 100, "Fixed")
        Text10.Text = Text16.Text
        Text10_Validating(Text10, New CancelEventArgs(True))
        GetData()
        Text16.Focus()
        Exit Sub

L0:
        MuestraTooltip("Faltan datos para completar este cálculo.", Sender, 1)
        Text16.Focus()
    End Sub
    ''' <summary>
    ''' Reads the schedule GetData last wrote, ordered by instalment, and passes it to ImprimeRep
    ''' with the instalment, rate and IVA percent as report values.
    ''' </summary>
    Private Sub Command11_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command11.Click
        Dim DT As New DataSet
        Dim daReport As New OleDb.OleDbDataAdapter("Select Cuota, Vto, Capital, Interes, IVA, Total, SaldoCap from " & UID & "CF order by cuota", StrConexion)
        daReport.Fill(DT, "Clientes")
        ImprimeRep("Flujo de préstamo sistema francés (" & Usuario & ")", "ReportPrestamos.rdlc", DT, True, True, Text13.Text, Text16.Text & "%", "", 0, GoPr, Me, Text15.Text & "%", "", "", "", Usuario, "", True, "")
    End Sub
    ''' <summary>
    ''' Sets GoPr to 1 and then runs the same report path, so ImprimeRep receives that value.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        GoPr = 1
        Command11.PerformClick()
    End Sub
    ''' <summary>
    ''' Solves the instalment count, then rounds it through Text12_Validating before Command9
    ''' recomputes the payment. That order makes the payment match a whole number of instalments.
    ''' For example, 1000 at 2% with 95 per month gives about 11.9 periods, which rounds to 12 and
    ''' yields a payment of 94.56.
    ''' </summary>
    Private Sub Command12_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command12.Click
        On Error GoTo L0
        Text12.Text = Format(NPer(CDbl(Text16.Text) / 100, CDbl(Text13.Text), -CDbl(Text14.Text), 0, DueDate.EndOfPeriod), "Fixed")
        Text12.Focus()
        Text12_Validating(Text12, New CancelEventArgs(True))
        Command9_Click(Command9, New System.EventArgs())
        GetData()
        Exit Sub

L0:
        MuestraTooltip("Faltan datos para completar este cálculo.", Sender, 1)
        Text12.Focus()
    End Sub
    ''' <summary>
    ''' Solves the principal from rate, count and instalment. The sign is flipped so the principal
    ''' shows as a positive amount.
    ''' </summary>
    Private Sub Command13_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command13.Click
        On Error GoTo L0
        Text14.Text = Format(-PV(CDbl(Text16.Text) / 100, CDbl(Text12.Text), CDbl(Text13.Text), 0, DueDate.EndOfPeriod), "Fixed")
        GetData()
        Text14.Focus()
        Exit Sub

L0:
        MuestraTooltip("Faltan datos para completar este cálculo.", Sender, 1)
    End Sub
    ''' <summary>
    ''' In the day-based tool, Text4 holds days and is divided by 30 to get monthly periods (90 days
    ''' gives 3). Present value is solved from rate, periodic amount and future value in Text2.
    ''' </summary>
    Private Sub Command2_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        On Error GoTo L0
        Text3.Text = Format(-PV(CDbl(Text1.Text) / 100, CDbl(Text4.Text) / 30, -CDbl(Text5.Text), CDbl(Text2.Text), DueDate.EndOfPeriod), "Fixed")
        Text3.Focus()
        Exit Sub

L0:
        MuestraTooltip("Faltan datos para completar este cálculo.", Sender, 1)
    End Sub
    ''' <summary>
    ''' Solves the number of periods and multiplies by 30 to show days. It then rounds through
    ''' Text4_Validating, which also refreshes the day-dependent labels and recomputes the cash
    ''' flow.
    ''' </summary>
    Private Sub Command3_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        On Error GoTo L0
        Text4.Text = Format(NPer(CDbl(Text1.Text) / 100, CDbl(Text5.Text), CDbl(Text3.Text), -CDbl(Text2.Text), DueDate.EndOfPeriod) * 30, "Fixed")
        Text4_Validating(Text4, New CancelEventArgs(True))
        Text4.Focus()
        Exit Sub

L0:
        MuestraTooltip("Faltan datos para completar este cálculo.", Sender, 1)
        Text4.Focus()
    End Sub
    ''' <summary>
    ''' Future value over Text4/30 monthly periods. The result is negated so it displays with the
    ''' same sign as the entered amounts.
    ''' </summary>
    Private Sub Command4_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        On Error GoTo L0
        Text2.Text = Format(-FV(CDbl(Text1.Text) / 100, CDbl(Text4.Text) / 30, CDbl(Text5.Text), CDbl(Text3.Text), DueDate.EndOfPeriod), "Fixed")
        Text2.Focus()
        Exit Sub

L0:
        MuestraTooltip("Faltan datos para completar este cálculo.", Sender, 1)
    End Sub
    ''' <summary>
    ''' Solves the monthly rate over Text4/30 periods with a 10% starting guess. The result is
    ''' mirrored into Text10 so the annual equivalents update.
    ''' </summary>
    Private Sub Command5_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click
        On Error GoTo L0
        Text1.Text = Format(Rate(CDbl(Text4.Text) / 30, CDbl(Text5.Text), CDbl(Text3.Text), -CDbl(Text2.Text), DueDate.EndOfPeriod, 1 / 10) * 100, "Fixed")
        Text10.Text = Text1.Text
        Text10_Validating(Text10, New CancelEventArgs(True))
        Text1.Focus()
        Exit Sub

L0:
        MuestraTooltip("Faltan datos para completar este cálculo.", Sender, 1)
        Text1.Focus()
    End Sub
    ''' <summary>
    ''' Periodic amount that takes the present value in Text3 to the future value in Text2 over
    ''' Text4/30 periods.
    ''' </summary>
    Private Sub Command6_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
        On Error GoTo L0
        Text5.Text = Format(-Pmt(CDbl(Text1.Text) / 100, CDbl(Text4.Text) / 30, -CDbl(Text3.Text), CDbl(Text2.Text), DueDate.EndOfPeriod), "Fixed")
        Text5.Focus()
        Exit Sub

L0:
        MuestraTooltip("Faltan datos para completar este cálculo.", Sender, 1)
        Text5.Focus()
    End Sub
    ''' <summary>
    ''' Recomputes the instalment from rate, count and principal with zero residual value, then
    ''' rebuilds the schedule with it.
    ''' </summary>
    Private Sub Command9_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command9.Click
        On Error GoTo L0
        Text13.Text = Format(-Pmt(CDbl(Text16.Text) / 100, CDbl(Text12.Text), CDbl(Text14.Text), 0, DueDate.EndOfPeriod), "Fixed")
        GetData()
        Exit Sub

L0:
        MuestraTooltip("Faltan datos para completar este cálculo.", Sender, 1)
    End Sub
    ''' <summary>
    ''' Builds a cash flow in which each array index is one day. Up to four single amounts are
    ''' subtracted on their chosen days. MaskCuotas instalments of Text8 are added from day
    ''' MaskGracia, one every MaskLapso days. The i check caps the last instalment day at 4000.
    ''' </summary>
    Private Sub Command7_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command7.Click
        On Error GoTo L0
        Dim x As Integer
        i = CDbl(MaskGracia.Text) + CDbl(MaskCuotas.Text) * CDbl(MaskLapso.Text)
        ' Static, so the same array persists between clicks, and Array.Clear is needed to drop
        ' flows from the previous run.
        Static A(10000) As Double
        If i > 4000 Then
            MuestraTooltip("El flujo es demasiado extenso para ser procesado." & vbCr & "Disminuya las cuotas o el lapso entre cuotas.", Sender, 1)
            Exit Sub
        End If
        Array.Clear(A, 0, A.Length)
        A(CInt(MaskEdBox1_0.Text)) = A(CInt(MaskEdBox1_0.Text)) - CDbl(Text11_0.Text)
        A(CInt(MaskEdBox1_1.Text)) = A(CInt(MaskEdBox1_1.Text)) - CDbl(Text11_1.Text)
        A(CInt(MaskEdBox1_2.Text)) = A(CInt(MaskEdBox1_2.Text)) - CDbl(Text11_2.Text)
        A(CInt(MaskEdBox1_3.Text)) = A(CInt(MaskEdBox1_3.Text)) - CDbl(Text11_3.Text)

        ' Example: 3 instalments with grace 30 and lapse 30 put Text8 on days 30, 60 and 90,
        ' adding to any single amount already on those days.
        For x = 0 To CDbl(MaskCuotas.Text) - 1
            A(CDbl(MaskGracia.Text) + x * CDbl(MaskLapso.Text)) = A(CDbl(MaskGracia.Text) + x * CDbl(MaskLapso.Text)) + CDbl(Text8.Text)
        Next
        ' The placeholder stays visible when IRR below cannot converge.
        Label19.Text = "?.??"
        Label23.Text = ""
        ' The monthly rate in Text6 becomes a daily rate: 3% gives 1.03^(1/30) - 1, about 0.0986%
        ' per day. Option1 decides which side the flows belong to, so the NPV sign is flipped for
        ' Option2.
        If Option1.Checked Then
            Label23.Text = Format(NPV((1 + CDbl(Text6.Text) / 100) ^ (1 / 30) - 1, A), "Fixed")
        Else
            Label23.Text = Format(-NPV((1 + CDbl(Text6.Text) / 100) ^ (1 / 30) - 1, A), "Fixed")
        End If
        ' A positive value is labelled a gain and a non-positive one a loss, each in its own
        ' colour. An exact zero clears the label.
        If CDbl(Label23.Text) > 0 Then
            Label1.Text = "Ganancia"
            Label1.ForeColor = System.Drawing.ColorTranslator.FromOle(&H8000)
        Else
            Label1.Text = "Pérdida"
            Label1.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
        End If
        If CDbl(Label23.Text) = 0 Then
            Label1.Text = ""
        End If
        ' From here on, errors are ignored. If IRR fails, Label19 keeps "?.??", which is still
        ' copied to Text10, but the rate conversion is skipped.
        On Error Resume Next
        ' The daily IRR is compounded over 30 days back to a monthly percent. A daily 0.1% becomes
        ' 1.001^30 - 1, about 3.04%.
        Label19.Text = Format(((1 + IRR(A, 1 / 1000)) ^ 30 - 1) * 100, "Fixed")
        Text10.Text = Label19.Text
        If Label19.Text <> "?.??" Then
            Text10_Validating(Text10, New CancelEventArgs(True))
        End If
        Exit Sub

L0:
        MuestraTooltip("Faltan datos para completar este cálculo.", Sender, 1)
    End Sub
    Private Sub Command8_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command8.Click
        ImprimePantalla(Me, False, True)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub
    ''' <summary>
    ''' The menu opens only over a grid, because its copy and cut items work on grid cells.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim X As DataGridView = TryCast(ActiveControl, DataGridView)
        If X Is Nothing Then e.Cancel = True : Exit Sub
        ManejarContextMenu(ContextMenuStrip1, X)
    End Sub
    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        PintaDGV(sender, e, True)
    End Sub
    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        SumaCeldas(sender, ToolTip1)
    End Sub
    ''' <summary>
    ''' When Label25 reads "Compras" or "Ventas", the form recalculates at a 3% monthly rate each
    ''' time it is activated, so the flow already loaded shows a result.
    ''' </summary>
    Private Sub TareasFinancieras_Activated(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Label25.Text = "Compras" Or Label25.Text = "Ventas" Then
            Text6.Text = Format(3, "Fixed")
            Command7_Click(Command7, New System.EventArgs())
        End If
    End Sub
    ''' <summary>
    ''' F4 opens the system calculator, and Ctrl+C copies grid cells when CopiaCeldasDGV reports
    ''' success.
    ''' </summary>
    Private Sub TareasFinancieras_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F4 Then
            Call Process.Start("Calc.exe")
            Exit Sub
        End If
        If e.KeyCode = Keys.C And e.Control Then
            If CopiaCeldasDGV(ActiveControl) Then e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3430")
        End If
    End Sub
    ''' <summary>
    ''' GetData runs here, before the defaults below are set, so the grid exists before the user
    ''' edits anything.
    ''' </summary>
    Private Sub TareasFinancieras_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Icon = IconoDe(Principal.TSBTareasFinancieras.Image)
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        GetData()
        ' Defaults give one instalment on day 0 and single amounts on days 0, 30, 60 and 90.
        MaskCuotas.Text = "1  "
        MaskGracia.Text = "0  "
        MaskLapso.Text = "0  "
        MaskEdBox1_0.Text = "0   "
        MaskEdBox1_1.Text = "30  "
        MaskEdBox1_2.Text = "60  "
        MaskEdBox1_3.Text = "90  "
        Text15.Text = Format(21, "Fixed")
    End Sub
    ''' <summary>
    ''' Removes the per-user schedule table that GetData created.
    ''' </summary>
    Private Sub TareasFinancieras_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Cursor.Current = Cursors.WaitCursor
        Dim DBTemp As Database = ConectarBD(MiRuta)
        DBTemp.Execute("Drop table " & UID & "CF")
        DBTemp.Close()
        SaleForm(Me, True)
    End Sub
    Private Sub TareasFinancieras_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub TareasFinancieras_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    Private Sub MaskCuotas_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MaskCuotas.Enter
        Resaltar(MaskCuotas)
    End Sub
    ''' <summary>
    ''' A count of zero is rejected and the text is reselected. With more than one instalment the
    ''' lapse box is enabled and defaults to 30 days. With exactly one it is disabled and reset to
    ''' 0, so Command7 puts that single instalment on the grace day.
    ''' </summary>
    Private Sub MaskCuotas_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MaskCuotas.Validating
        If Val(MaskCuotas.Text) = 0 Then
            e.Cancel = Incorrecto(MaskCuotas, ToolTip1)
            MaskCuotas_Enter(MaskCuotas, New System.EventArgs())
        Else
            If CDbl(MaskCuotas.Text) <> 1 Then
                MaskLapso.Enabled = True
                Label8.Enabled = True
                MaskLapso.Text = "30 "
            Else
                MaskLapso.Enabled = False
                Label8.Enabled = False
                MaskLapso.Text = "0  "
            End If
        End If
    End Sub
    Private Sub MaskEdBox1_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MaskEdBox1_0.Enter, MaskEdBox1_1.Enter, MaskEdBox1_2.Enter, MaskEdBox1_3.Enter, Text14.Enter, Text15.Enter, Text16.Enter, Text13.Enter, Text12.Enter, Text4.Enter, Text6.Enter, Text5.Enter, Text3.Enter, Text2.Enter, Text1.Enter, Text7.Enter, Text9.Enter, Text10.Enter, Text8.Enter, Text11_0.Enter, Text11_1.Enter, Text11_2.Enter, Text11_3.Enter, MaskGracia.Enter, MaskLapso.Enter
        Resaltar(Sender)
    End Sub
    ''' <summary>
    ''' Swaps the wording between giving and receiving and recomputes the cash flow. The CanFocus
    ''' check skips this while the form is not yet able to take focus. Label15 includes the day
    ''' count from Text4, which is why Text4_Validating also calls this handler.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Option1.CheckedChanged, Option2.CheckedChanged
        If Not Me.CanFocus Then
            Exit Sub
        End If
        If Option1.Checked Then
            Label14.Text = "Entrego hoy"
            Label2.Text = "Entrego (recibo) x mes"
            Label15.Text = "En " & Text4.Text & " días recibo"
            Label12.Text = "ENTREGO:"
            Label20.Text = "RECIBO:"
        Else
            Label14.Text = "Recibo hoy"
            Label2.Text = "Recibo (entrego) x mes"
            Label15.Text = "En " & Text4.Text & " días entrego"
            Label12.Text = "RECIBO:"
            Label20.Text = "ENTREGO:"
        End If
        Command7_Click(Command7, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Option2 changes already reach Option1_CheckedChanged through its Handles clause; this adds
    ''' one more call when Option2 becomes checked.
    ''' </summary>
    Private Sub Option2_CheckedChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Option2.CheckedChanged
        If Sender.Checked Then Option1_CheckedChanged(Option1, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Copies the day tool's monthly rate into Text10 so the annual equivalents follow it.
    ''' </summary>
    Private Sub Text1_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        Sender.text = Convierte(Text1.Text, 1)
        Text10.Text = Text1.Text
        Text10_Validating(Text10, New CancelEventArgs(True))
    End Sub
    ''' <summary>
    ''' From the monthly percent, Text9 gets the nominal annual rate at 365/30 months per year, and
    ''' Text7 gets the effective annual rate with monthly compounding. Example: 2 gives 24.33 and
    ''' 26.82.
    ''' </summary>
    Private Sub Text10_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text10.Validating
        Sender.text = Convierte(Text10.Text, 1)
        Text9.Text = Format(CDbl(Text10.Text) * (365 / 30), "Fixed")
        Text7.Text = Format(((1 + CDbl(Text10.Text) / 100) ^ 12 - 1) * 100, "Fixed")
    End Sub
    Private Sub Text11_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text11_0.Validating, Text11_1.Validating, Text11_2.Validating, Text11_3.Validating, Text8.Validating, Text5.Validating, Text3.Validating, Text2.Validating, Text14.Validating, Text15.Validating, Text13.Validating
        Sender.Text = Convierte(Sender.text, 1)
    End Sub
    ''' <summary>
    ''' Whole number of instalments. Example: 11.9 becomes 12.
    ''' </summary>
    Private Sub Text12_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text12.Validating
        Sender.text = Convierte(Text12.Text, 0)
        Text12.Text = Math.Round(CDbl(Text12.Text), 0)
    End Sub
    Private Sub Text16_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text16.Validating
        Sender.text = Convierte(Text16.Text, 1)
        Text10.Text = Text16.Text
        Text10_Validating(Text10, New CancelEventArgs(True))
    End Sub
    Private Sub Text4_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text4.Validating
        Sender.text = Convierte(Text4.Text, 0)
        Text4.Text = Math.Round(CDbl(Text4.Text), 0)
        Option1_CheckedChanged(Option1, New System.EventArgs())
    End Sub
    Private Sub Text6_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text6.Validating
        Sender.text = Convierte(Text6.Text, 1)
        Command7_Click(Command7, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Inverse of Text10_Validating: an effective annual 26.82 gives monthly (1.2682^(1/12) -
    ''' 1)*100 = 2.00, then nominal 24.33.
    ''' </summary>
    Private Sub Text7_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text7.Validating
        Sender.text = Convierte(Text7.Text, 1)
        Text10.Text = Format(((1 + CDbl(Text7.Text) / 100) ^ (1 / 12) - 1) * 100, "Fixed")
        Text9.Text = Format(CDbl(Text10.Text) * (365 / 30), "Fixed")
    End Sub
    ''' <summary>
    ''' A nominal annual rate is scaled by 30/365 to monthly. Example: 24.33 gives 2.00 monthly, and
    ''' compounding that 12 times gives an effective 26.82.
    ''' </summary>
    Private Sub Text9_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text9.Validating
        Sender.text = Convierte(Text9.Text, 1)
        Text10.Text = Format(CDbl(Text9.Text) * (30 / 365), "Fixed")
        Text7.Text = Format(((1 + CDbl(Text9.Text) * (30 / 365) / 100) ^ 12 - 1) * 100, "Fixed")
    End Sub

    ''' <summary>
    ''' Rebuilds the schedule table from principal Text14, rate Text16, count Text12, instalment
    ''' Text13 and IVA percent Text15, then reloads the grid. Scroll and selection are kept where
    ''' the new row count allows.
    ''' </summary>
    Private Sub GetData()
        Cursor.Current = Cursors.WaitCursor
        ' Si es el primer llenado, grabo 1º visible y de trabajo...
        Dim FVC As Integer
        Dim FVF As Integer
        Dim CC As Integer
        Dim CF As Integer
        ' Positions are read only when the grid already has cells. On the first fill they stay 0,
        ' which puts the view at the first cell.
        If (DGV.CurrentCell IsNot Nothing) And (DGV.FirstDisplayedCell IsNot Nothing) Then
            FVC = DGV.FirstDisplayedCell.ColumnIndex
            FVF = DGV.FirstDisplayedCell.RowIndex
            CC = DGV.CurrentCell.ColumnIndex
            CF = DGV.CurrentCell.RowIndex
        End If
        Dim DBTemp As Database = ConectarBD(MiRuta)
        Try
            ' The drop fails when the table does not exist yet, so the error is swallowed.
            DBTemp.Execute("Drop table " & UID & "CF")
        Catch
        End Try
        ' Cargo la base con 1 cuota $0
        DBTemp.Execute("Select 1 as Cuota, date() as Vto, 0.00 as Capital, 0.00 as Interes, 0.00 as IVA, 0.00 as Total, 0.00 as SaldoCap into " & UID & "CF")
        Dim SaldoCapital As Double = CDbl(Text14.Text)
        DBTemp.Execute("Delete from " & UID & "CF", RecordsetOptionEnum.dbSeeChanges)
        Dim Temp As DAO.Recordset
        Temp = DBTemp.OpenRecordset("Select * from " & UID & "CF", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
        Dim CantidadCuotas As Integer = Val(Text12.Text)
        ' Example: 1000 at 2% over 12 instalments gives a payment of 94.56. Row 1 then has
        ' interest 20.00, capital 74.56, IVA at 21% of 4.20, total 98.76 and balance 925.44. A
        ' count of 0 leaves the table empty.
        For i = 1 To CantidadCuotas
            Temp.AddNew()
            Temp.Fields("Cuota").Value = i
            Temp.Fields("Vto").Value = DateAdd(DateInterval.Month, i, Controldi)
            Temp.Fields("Capital").Value = PPmt((CDbl(Text16.Text) / 100), i, Val(Text12.Text), -CDbl(Text14.Text), 0, DueDate.EndOfPeriod)
            Temp.Fields("Interes").Value = IPmt((CDbl(Text16.Text) / 100), i, Val(Text12.Text), -CDbl(Text14.Text), 0, DueDate.EndOfPeriod)
            Temp.Fields("IVA").Value = (CDbl(Text15.Text) / 100) * (IPmt((CDbl(Text16.Text) / 100), i, Val(Text12.Text), -CDbl(Text14.Text), 0, DueDate.EndOfPeriod))
            ' Total is the instalment shown in Text13 plus IVA on interest, not PPmt plus IPmt, so
            ' it reflects whatever payment is displayed.
            Temp.Fields("Total").Value = CDbl(Text13.Text) + (CDbl(Text15.Text) / 100) * (IPmt((CDbl(Text16.Text) / 100), i, Val(Text12.Text), -CDbl(Text14.Text), 0, DueDate.EndOfPeriod))
            SaldoCapital -= PPmt((CDbl(Text16.Text) / 100), i, Val(Text12.Text), -CDbl(Text14.Text), 0, DueDate.EndOfPeriod)
            Temp.Fields("SaldoCap").Value = SaldoCapital
            Temp.Update()
        Next
        Temp.Close()
        DBTemp.Close()
        LlenaDGV(StrConexion, "Select * from " & UID & "CF", DGV, True)
        ' Restoring can fail when the new schedule has fewer rows or columns than before, and then
        ' the default position is kept.
        Try
            DGV.FirstDisplayedCell = DGV.Item(FVC, FVF)
            DGV.CurrentCell = DGV.Item(CC, CF)
        Catch
        End Try
        ' Switching to Fill and back to NotSet sizes DGVIva to the remaining width once, then
        ' leaves it free to be resized by hand.
        DGV.Columns("DGVIva").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVIva").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub

    Private Sub CopiarTSM_Click(sender As Object, e As EventArgs) Handles CopiarTSM.Click
        CopiaCeldasDGV(ActiveControl)
    End Sub
    ''' <summary>
    ''' Cut is done as a copy followed by clearing the same selected cells.
    ''' </summary>
    Private Sub CortarTSM_Click(sender As Object, e As EventArgs) Handles CortarTSM.Click
        CopiaCeldasDGV(ActiveControl)
        BorraCeldasDGV(ActiveControl)
    End Sub
End Class
