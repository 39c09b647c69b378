Imports System.ComponentModel
Imports System.IO
Imports System.Net

''' <summary>
''' Lists every PC stored in the ZPC table with its current plan, lets the user switch a PC's plan
''' or delete it, prices the change and sends it as an upgrade request. On load, GetData fills the
''' grid from the database by decoding the stored id and id2 fields. Committing a choice in the plan
''' combo runs ComboBox_SelectionchangeCommitted, which recomputes the row through CalculaImporte
''' and CalculaTexto and totals the grid again. TxTC_Validating turns the dollar subtotal into local
''' currency with the exchange rate and 21% VAT, and it enables the request buttons.
''' BtConfirmaCambios sends the grid and the totals to the license server, and BtActivaSuper
''' activates the selected row by hand.
''' </summary>
Friend Class UpdateNA
    Private ReadOnly Mdb As New DAO.DBEngine
    Private Sub Command3_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Command3.Click
        Close() 
    End Sub
    Private Sub DGV_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV.CellFormatting
        PintaDGV(sender, e, False)
    End Sub
    Private Sub DGV_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DGV.EditingControlShowing
        ' Only column 2, the plan column, edits through a combo. The grid reuses its editing
        ' control between edits, so the handler is removed before it is added; otherwise each edit
        ' would attach one more copy and the commit logic would run several times.
        If DGV.CurrentCell.ColumnIndex = 2 Then
            Dim cb As ComboBox = CType(e.Control, ComboBox)
            If cb IsNot Nothing
                RemoveHandler cb.SelectionChangeCommitted, AddressOf ComboBox_SelectionchangeCommitted
                AddHandler cb.SelectionChangeCommitted, AddressOf ComboBox_SelectionchangeCommitted
            End If
        End If
    End Sub
    Private Sub ComboBox_SelectionchangeCommitted(sender As Object, e As EventArgs)
        Dim cb As ComboBox = DirectCast(sender, ComboBox)
        ' Deleting the PC this program is running on is refused. In that case, and when the user
        ' answers No, the combo text is restored from the row's amount: 0 means the row was Free,
        ' anything else means Full.
        If cb.SelectedItem = "Eliminar PC"
            Dim MDatos As DAO.Database
            If DGV("DGVID", DGV.CurrentRow.Index).Value = IdBloqueoPuro
                MsgBox("Imposible eliminar la PC sobre la que se está operando.", MsgBoxStyle.Exclamation)
                If DGV("DGVImporte", DGV.CurrentRow.Index).Value = 0 Then
                    cb.Text = "Versión Free!"
                Else
                    cb.Text = "Versión Full!"
                End If
            Else
                If MsgBox("¿Desea realmente eliminar esta PC?", MsgBoxStyle.YesNo + vbQuestion) = MsgBoxResult.Yes
                    MDatos = ConectarBD(MiRuta)
                    ' Id3 is formatted with the invariant culture so the SQL always gets a dot as
                    ' decimal separator, whatever the regional settings.
                    MDatos.Execute("Delete from " & MNube & "ZPC where Id3=" & CDbl(DGV("DGVId3", DGV.CurrentRow.Index).Value).ToString(System.Globalization.CultureInfo.InvariantCulture), DAO.RecordsetOptionEnum.dbSeeChanges)
                    MDatos.Close()
                    ' The grid row goes only after the table delete, and the totals are recomputed
                    ' because the removed row's amount leaves the sum. Exit Sub skips the
                    ' plan-writing steps below, which would otherwise act on a different current
                    ' row.
                    DGV.Rows.Remove(DGV.CurrentRow)
                    TxNetoUSS.Text = Format(TotalizaColumnaGrid(DGV, DGV.Columns("DGVImporte").Index), "Fixed")
                    TxTC_Validating(Nothing, Nothing)
                    Exit Sub
                Else
                    If DGV("DGVImporte", DGV.CurrentRow.Index).Value = 0 Then
                        cb.Text = "Versión Free!"
                    Else
                        cb.Text = "Versión Full!"
                    End If
                End If
            End If
        End If
        ' The amount is always priced against the row's original plan, not the previous choice, so
        ' switching back and forth cannot build up charges. Totals and the local-currency figures
        ' are then refreshed.
        DGV("DGVPlan",DGV.CurrentRow.Index).Value = cb.SelectedItem()
        DGV("DGVImporte",DGV.CurrentRow.Index).Value = CalculaImporte(DGV("DGVPlanOriginal",DGV.CurrentRow.Index).Value, cb.SelectedItem().ToString())
        DGV("DGVObs",DGV.CurrentRow.Index).Value = CalculaTexto(cb.SelectedItem())
        TxNetoUSS.Text = Format(TotalizaColumnaGrid(DGV, DGV.Columns("DGVImporte").Index), "Fixed")
        TxTC_Validating(Nothing, Nothing)
    End Sub
    Private Sub DGV_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.RowEnter
        ' CanFocus is False while the form is not yet shown, so row entries raised during data
        ' binding do not toggle the column. A PC whose original plan is Full gets a read-only plan
        ' column, so an already paid PC cannot be changed.
        If CanFocus
            If DGV("DGVPlanOriginal", e.RowIndex).Value = "Versión Full!"
                DGV.Columns("DGVPlan").ReadOnly = True
            Else
                DGV.Columns("DGVPlan").ReadOnly = False
            End If
        End If
    End Sub
    Private Sub DGV_Enter(sender As Object, e As EventArgs) Handles DGV.Enter
        ' Entering the grid jumps to the plan cell, the only cell meant for editing.
        If Not IsNothing(DGV.CurrentRow)
            DGV.CurrentCell = DGV.Item("DGVPlan", DGV.CurrentRow.Index)
        End If
    End Sub
    Private Sub UpdateNA_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 Then
            Process.Start("Calc.exe") 
        ElseIf e.KeyCode = Keys.F1 Then
            Help.ShowHelp(ParentForm, "HelpG.chm", HelpNavigator.TopicId, "2310")
        End If
    End Sub
    Private Sub UpdateNA_Load(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
        If Super
            BtActivaSuper.Visible = True
        End If
        ' GetData must run first, because positioning, the ID label and the totals all read the
        ' filled grid.
        GetData()
        Ubicarse(0, -1, True, DGV, Mid(UID, 3), 0, "", 0, "", 0, "")
        LbId.Text = IdBloqueoPuro
        Dim TextUSS As String = ValorUSS(8)
        Try
            ' The rate is scraped from HTML: it takes up to 100 characters after the cell labelled
            ' for the US dollar, cuts at the next closing cell tag, and drops leading blanks and
            ' any remaining opening cell tag. If any step throws, the Catch leaves TxTC editable
            ' so the user can type the rate.
            TextUSS = Mid(TextUSS, InStr(TextUSS, "<td class=""tit"">Dolar U.S.A</td>") + 34, 100)
            TextUSS = Strings.Left(TextUSS, InStr(TextUSS, "</td>") - 1).TrimStart()
            TextUSS = Replace(TextUSS, "<td>", "")
            TxTC.Text = Format(CDbl(TextUSS), "Fixed")
            TxTC_Validating(Nothing, Nothing)
            TxTC.ReadOnly = True
        Catch
        End Try
        TxNetoUSS.Text = Format(TotalizaColumnaGrid(DGV, DGV.Columns("DGVImporte").Index), "Fixed")
        TxTC_Validating(Nothing, Nothing)
        ' Setting Fill and then NotSet sizes the notes column to the free width once, then
        ' releases it so the user can resize it.
        DGV.Columns("DGVObs").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGV.Columns("DGVObs").AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
    End Sub
    Private Sub UpdateNA_FormClosed(ByVal Sender As Object, ByVal eventArgs As FormClosedEventArgs) Handles Me.FormClosed
        Application.DoEvents()
        ' With Terminar set, End shuts down the whole application instead of just leaving this
        ' form.
        If Terminar Then
            End
        Else
            SaleForm(Me, True)
        End If
    End Sub
    Private Sub UpdateNA_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        MueveForms(Me, 1)
    End Sub
    Private Sub UpdateNA_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        TooltipOnDisabled(sender, e, ToolTip1, Me)
    End Sub
    ''' <summary>
    ''' Builds an in-memory table ordered by machine name. ID shows the last 12 characters of the
    ''' decoded id. The plan is Free when the last 12 characters of the decoded id2 give 0 under Val
    ''' (non-numeric text also gives 0), otherwise Full. Plan and PlanOriginal start out equal, so a
    ''' Full row is charged only when expiry is under 15 days away.
    ''' </summary>
    Private Sub GetData()
        Dim ds As New DataSet
        Dim tb As DataTable
        Dim rw As DataRow
        Dim c1 As New DataColumn("Maquina", Type.GetType("System.String"))
        Dim c2 As New DataColumn("ID"     , Type.GetType("System.String"))
        Dim c3 As New DataColumn("Plan"   , Type.GetType("System.String"))
        Dim c4 As New DataColumn("Importe", Type.GetType("System.Double"))
        Dim c5 As New DataColumn("Obs"    , Type.GetType("System.String"))
        Dim c6 As New DataColumn("PlanOriginal", Type.GetType("System.String"))
        Dim c7 As New DataColumn("Id3"    , Type.GetType("System.Single"))
        Dim Ds2 As DAO.Recordset
        Dim MDatos As DAO.Database
        tb = New DataTable
        tb.Columns.Add(c1)
        tb.Columns.Add(c2)
        tb.Columns.Add(c3)
        tb.Columns.Add(c4)
        tb.Columns.Add(c5)
        tb.Columns.Add(c6)
        tb.Columns.Add(c7)
        MDatos = ConectarBD(MiRuta)
        Ds2 = MDatos.OpenRecordset("Select Maquina, id, id2, id3 from " & MNube & "ZPC order by Maquina", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        Do Until Ds2.EOF
            rw = tb.NewRow
            rw("Maquina") = Ds2.Fields("Maquina").Value
            rw("ID")     = Strings.Right(Encriptacion(Ds2.Fields("id").Value.ToString(), "<ENCRYPTION_KEY>"), 12)
            rw("Plan")    = IIf(Val(Strings.Right(Encriptacion(Ds2.Fields("id2").Value.ToString(), "<ENCRYPTION_KEY>"), 12)) = 0, "Versión Free!", "Versión Full!")
            rw("PlanOriginal")    = IIf(Val(Strings.Right(Encriptacion(Ds2.Fields("id2").Value.ToString(), "<ENCRYPTION_KEY>"), 12)) = 0, "Versión Free!", "Versión Full!")
            rw("Importe") = CalculaImporte(rw("PlanOriginal"), rw("Plan"))
            rw("Obs") = CalculaTexto(rw("Plan"))
            rw("Id3") = Ds2.Fields("Id3").Value
            tb.Rows.Add(rw)
            Ds2.MoveNext()
        Loop
        Ds2.Close()
        MDatos.Close()
        tb.TableName ="Clientes"
        ds.Tables.Add(tb)
        DGV.DataSource = ds.Tables(0)
    End Sub
    ''' <summary>
    ''' A Free target always costs 0. Otherwise the annual price of 120 is charged in full when
    ''' fewer than 15 days remain, including after expiry (negative days). A Free-to-Full switch
    ''' pays pro rata over 180 days: with 90 days left, 120 / 180 × 90 = 60. Full kept as Full with
    ''' 15 or more days left costs 0.
    ''' </summary>
    Function CalculaImporte(PlanOriginal As String, NuevoPlan As String) As Double
        'Calcula monto dependiendo del plan:
        Dim DiasRestantes As Long
        If NuevoPlan = "Versión Free!" Then
            Return 0
        Else
            Dim Anual As Double = 120
            DiasRestantes = DateDiff(DateInterval.Day, Today, Caducadi)
            If DiasRestantes < 15 Then Return Anual
            If PlanOriginal = "Versión Free!" Then
                Return Anual / 180 * DiasRestantes
            Else
                Return 0
            End If
        End If
    End Function
    Function CalculaTexto(NuevoPlan As String) As String
        ' For a Full plan the note shows the end date: with fewer than 15 days left it is Caducadi
        ' plus six months, otherwise Caducadi itself, both written in the current culture's date
        ' format.
        If NuevoPlan = "Versión Free!" Then Return ""
        Dim DiasRestantes As Long
        'Si hay menos de 15 días, genera 6 meses más:
        DiasRestantes = DateDiff(DateInterval.Day, Today, Caducadi)
        If DiasRestantes < 15 Then 
            Return "Uso Full hasta el " & DateAdd(DateInterval.Month, 6, Caducadi) & "."
        Else
            Return "Uso Full hasta el " & Caducadi & "."
        End If
    End Function
    Private Sub CmPxUSS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmPxUSS.Click
        Process.Start("xdg-open", "https://www.bna.com.ar/Personas") ' Mono opens no URL by itself: the desktop's opener does
    End Sub
    Private Sub BtAbreWs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtAbreWs.Click
        ' Opens a chat link with the user's name and tax id already in the message; %0a is an
        ' encoded line break. The whole URL is wrapped in quotes so the opener receives it as a
        ' single argument despite its spaces.
        Process.Start("xdg-open", """https://wa.me/5491155550000?text=Hola!%0aSoy " & Usuario & " (" & Cuit & ").%0aQuiero contratar la " & _
            "Versión Full! de EC-Gestión. Les envío copia de la transferencia bancaria:""")
    End Sub
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtDatosCuenta.Click
        ' Shows on demand the tooltip text attached to the button itself.
        MuestraTooltip(ToolTip1.GetToolTip(BtDatosCuenta), BtDatosCuenta, 0)
    End Sub
    ''' <summary>
    ''' Builds a tab-separated report: a header of the visible columns, one line per row of
    ''' formatted values with line breaks and double quotes turned into spaces, and a closing line
    ''' of labels and totals. The report goes unencoded in the Terminales query parameter.
    ''' </summary>
    Private Sub BtConfirmaCambios_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtConfirmaCambios.Click
        Dim xHola As String = ""
        Dim xTitulo As String = ""
        Dim Fila As Integer = 0
        Dim Col As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        'Armo encabezados:
        Do While Col < DGV.ColumnCount
            If DGV.Columns(Col).Visible Then xTitulo &= DGV.Columns(Col).HeaderText & vbTab
            Col += 1
        Loop
        xTitulo &= vbCrLf
        Do While Fila < DGV.Rows.Count
            'Datos de la tabla:
            For Col = 0 To DGV.ColumnCount - 1
                If DGV.Columns(Col).Visible Then
                    xTitulo &= Replace(Replace(DGV.Item(Col, Fila).FormattedValue.ToString(), vbNewLine, " "), """", " ") & vbTab 'Mato saltos de linea
                End If
            Next
            Fila += 1
            xTitulo &= vbCrLf
        Loop
        xTitulo &= vbCrLf & LbSubTUSS.Text & " " & TxNetoUSS.Text & " " & CmPxUSS.Text & " " & TxTC.Text & " " & LbNeto.Text & " " & TxNeto.Text & " " & LbIVA.Text & " " & TxIVA.Text & " " & LbTotal.Text & " " & TxTotal.Text
        ' Up to five attempts, stopping at the first non-empty reply. Only the last failure's
        ' message is shown, so earlier transient errors stay silent.
        For i = 1 To 5
            Try
                ' The ServidorLicencias app setting, when present, replaces the default server
                ' address.
                Dim client As WebRequest = WebRequest.Create(New Uri(If(System.Configuration.ConfigurationManager.AppSettings("ServidorLicencias"), "https://www.vendor.example") & "/" & "UpdateFull.asp?IdRed=" & Mid(UID, 3) & "&IdPc=" & IdBloqueoPuro & "&CuitE=" & CuitE & "&Cuit=" & Cuit & " | " & Usuario & " | " & Domicilio & "&Tipo=Upgrade&Terminales=" & xTitulo))
                Dim response = client.GetResponse()
                Dim stream = New StreamReader(response.GetResponseStream(), System.Text.Encoding.ASCII)
                xHola = stream.ReadToEnd()
                response.Close()
                client.Abort()
            Catch ex As Exception
                If i = 5 Then MsgBox(ex.Message)
            End Try
            If xHola <> "" Then Exit For
        Next
        ' The reply is stripped of page tags and line breaks so a bare OK can be compared exactly.
        ' An empty reply means no server answered; any other text is shown as a server error.
        xHola = Replace(xHola, "<body>", "")
        xHola = Replace(xHola, "</body>", "")
        xHola = Replace(xHola, "<html>", "")
        xHola = Replace(xHola, vbCrLf, "")
        If xHola = "" Then
            MsgBox("No se dispone actualmente de una conexión a Internet o el servidor www.vendor.example no responde. Intente nuevamente más tarde.", MsgBoxStyle.Critical)
        ElseIf xHola = "OK" Then
            MsgBox("¡Enhorabuena!" & vbCrLf & vbCrLf & "La solicitud ha sido correctamente recibida por Soluciones Demo. En breve tendrá noticias nuestras.", MsgBoxStyle.Information)
        Else
            MsgBox("Se han producido errores en la conexión con el servidor: " & xHola, MsgBoxStyle.Critical)
        End If
    End Sub
    Private Sub BtActivaSuper_Click(sender As Object, e As EventArgs) Handles BtActivaSuper.Click
        Dim Habilitacion As String
        Dim MDatos As DAO.Database
        Dim Ds1 As DAO.Recordset
        Habilitacion = InputBox("Ingrese la clave de autorización: ", "Habilitación manual de terminal")
        ' The code must match a value computed from today's date, the company number and both tax
        ' ids with dashes removed, so the expected value changes daily; a fixed key is also
        ' accepted.
        If Val(Habilitacion) = Int((Today.ToOADate * (Today.Day * Month(Today) + Calcula(NroEmpresa)) / Calcula(NroEmpresa) / Val(Replace(Cuit, "-", ""))) * Val(Replace(CuitE, "-", ""))) Or Habilitacion = "<MASTER_KEY>" Then
            MDatos = ConectarBD(MiRuta)
            Ds1 = MDatos.OpenRecordset("Select * from " & MNube & "ZPC where id3=" & CDbl(DGV.Item("DGVId3", DGV.CurrentRow.Index).Value).ToString(System.Globalization.CultureInfo.InvariantCulture)) 'PC con BloqueoPuro.
            Ds1.Edit()
            ' id2 of the selected row is rewritten as the encryption of the encrypted id followed
            ' by MiTextBloqueo(True).
            Ds1.Fields("id2").Value = Encriptacion(Encriptacion(Ds1.Fields("id").Value.ToString(), "<ENCRYPTION_KEY>") & MiTextBloqueo(True), "<ENCRYPTION_KEY>")
            Ds1.Update(1)
            Ds1.Close()
            MDatos.Close()
            Try
                ' DeleteSetting throws when the entry does not exist, hence the empty Catch. The
                ' cached status and the readme file are cleared, and the change takes effect only
                ' after a restart.
                DeleteSetting("EC-Sistemas", "Settings", "StatusG" & NroEmpresa)
            Catch
            End Try
            If Dir(MiRutaS & "\Leame.txt", FileAttribute.Normal) <> "" Then Kill(MiRutaS & "\Leame.txt")
            MsgBox("Debe reiniciar el sistema para que los cambios surtan efecto.", MsgBoxStyle.Information)
        Else
            MsgBox("La clave ingresada es incorrecta.", MsgBoxStyle.Information)
        End If
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CopiaPantalla(Me, ToolTip1, Nothing)
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ImprimePantalla(Me, True, True)
    End Sub

    ''' <summary>
    ''' Other methods also call this with Nothing arguments, so it never reads e. Example: rate 1000
    ''' and subtotal 60.00 give 60000.00 net, 12600.00 VAT and 72600.00 total. The text-to-number
    ''' conversions follow the current culture.
    ''' </summary>
    Private Sub TxTC_Validating(sender As Object, e As CancelEventArgs) Handles TxTC.Validating
        TxTC.Text = Convierte(TxTC.Text, 0)
        TxNeto.Text = Format(TxTC.Text * TxNetoUSS.Text, "Fixed")
        TxIVA.Text = Format(TxNeto.Text * 0.21, "Fixed")
        TxTotal.Text = Format(CDbl(TxNeto.Text) + CDbl(TxIVA.Text), "Fixed")
        ' A rate of zero or less marks the field coral and disables the three request buttons; a
        ' zero dollar subtotal disables them as well.
        If TxTC.Text <= 0
            BtConfirmaCambios.Enabled = False
            BtAbreWs.Enabled = False
            BtDatosCuenta.Enabled = False
            TxTC.BackColor = Color.LightCoral
        Else
            TxTC.BackColor = SystemColors.Control
            If TxNetoUSS.Text = 0
                BtConfirmaCambios.Enabled = False
                BtAbreWs.Enabled = False
                BtDatosCuenta.Enabled = False
            Else
                BtConfirmaCambios.Enabled = True
                BtAbreWs.Enabled = True
                BtDatosCuenta.Enabled = True
                TxTC.BackColor = SystemColors.Control
            End If
        End If
    End Sub
End Class
