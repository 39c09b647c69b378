' Prints numbered hour sheets for a chosen range of page numbers and keeps the next free page
' number in the company table. On load, the PH value from the first row of FEmpres fills both
' range boxes. Printing builds a temporary table named with the UID prefix, loads it into a
' DataSet through an OleDb adapter and passes it to ImprimeRep. It then drops the table and saves
' the last printed page plus one back to PH.
Imports DAO.OleDb

Friend Class PlanillaHoraria
	Inherits System.Windows.Forms.Form
    Private ReadOnly Mdb As DAO.DBEngine = New DAO.DBEngine

	Private Sub Command1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
		Me.Close()
    End Sub

    ''' <summary>
    ''' Enter on any control other than a button is consumed and sent on as a Tab, so focus moves
    ''' forward; buttons still receive Enter.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ProcessCmdKey = False

        Select Case keyData
            Case Keys.Enter
                If TypeOf Me.ActiveControl Is Button Then
                Else
                    ProcessCmdKey = True
                    SendKeys.Send("{TAB}")
                End If
        End Select
    End Function

    Private Sub PlanillaHoraria_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.Icon = IconoDe(My.Resources.VerGrillaGris)
        Me.Owner = Principal

        Call AjustaFondo(Me, LetraGrande, True)
        Me.LbCliente.Text = Usuario
        Me.LbDomicilio.Text = Domicilio

        ' Only the first FEmpres row is read, and its PH field is treated as the next page to
        ' print.
        Dim DbLocal As DAO.Database = ConectarBD(MiRuta),
                RsLocal As DAO.Recordset = DbLocal.OpenRecordset("Select top 1 PH from " & MNube & "FEmpres", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Me.Text1.Text = RsLocal.Fields(0).Value
        Me.Text2.Text = Me.Text1.Text
        RsLocal.Close()
        DbLocal.Close()
    End Sub

    Private Sub PlanillaHoraria_FormClosed(Sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Call SaleForm(Me, False)
    End Sub

    Private Sub PlanillaHoraria_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        Call MueveForms(Me, 1)
    End Sub

    Private Sub Imprimir_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _Imprimir_0.Click
        Dim Hoja As String

        ' A range such as 5 to 3 is rejected, while equal values print a single page.
        If Val(Me.Text2.Text) < Val(Me.Text1.Text) Then
            Call MuestraTooltip("Verifique los números de página a imprimir.", Sender, 1)
            Me.Text2.Focus()
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        Dim DbLocal As DAO.Database = ConectarBD(MiRuta)

        ' The condition 1=2 matches no rows, so SELECT INTO creates only an empty table with the
        ' mihoja, hoja and dia columns.
        DbLocal.Execute("Select 0 as mihoja, '' as hoja, 0 as dia into " & UID & "PH from " & MNube & "FEmpres where 1=2")
        Try
            Try
                ' Each page adds 62 rows, days 1 to 31 for mihoja 1 and for mihoja 2; pages 7 to 8
                ' give 124 rows labelled 'N° 000007' and 'N° 000008'.
                For i = Val(Me.Text1.Text) To Val(Me.Text2.Text)
                    Hoja = Format(i, "000000")
                    For j As Long = 1 To 31
                        DbLocal.Execute("Insert into " & UID & "PH (mihoja, hoja, dia) values (1, 'N° " & Hoja & "', " & j & ")")
                        DbLocal.Execute("Insert into " & UID & "PH (mihoja, hoja, dia) values (2, 'N° " & Hoja & "', " & j & ")")
                    Next j
                Next i
            Finally
                ' The DAO connection is closed before the adapter reads the same table through
                ' StrConexion.
                DbLocal.Close()
            End Try

            Dim DSrep As New DataSet
            Dim Dta As New OleDbDataAdapter("Select * from  " & UID & "PH order by mihoja, hoja", StrConexion)
            Dta.Fill(DSrep, "Clientes")
            Call ImprimeRep("Planillas horarias", "ReportPlanillaHoraria.rdlc", DSrep, False, False, Me.LbDomicilio.Text, Cuit, "mihoja", 0, GoPr, Me, "", "", "", "", Usuario, "", True, "")
        Finally
            ' The temporary table is dropped even if filling or printing throws, so the next print
            ' can create it again.
            DbLocal = ConectarBD(MiRuta)
            DbLocal.Execute("Drop table " & UID & "PH")
            DbLocal.Close()
        End Try

        DbLocal = ConectarBD(MiRuta)
        Dim RsLocal As DAO.Recordset = DbLocal.OpenRecordset("Select top 1 PH from " & MNube & "FEmpres", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.RecordsetOptionEnum.dbSeeChanges)
        RsLocal.Edit()
        ' This step is reached only when printing did not throw; printing 7 to 8 stores 9.
        RsLocal.Fields(0).Value = Val(Me.Text2.Text) + 1
        RsLocal.Update()
        RsLocal.Close()
        DbLocal.Close()

        Me.Text1.Text = Val(Me.Text2.Text) + 1
        Me.Text2.Text = Me.Text1.Text
    End Sub

    Private Sub Imprimir_1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _Imprimir_1.Click
        ' GoPr is set before the shared print handler runs, and that handler passes it on to
        ' ImprimeRep.
        GoPr = 1
        Call Imprimir_Click(Me, New System.EventArgs())
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Call CopiaPantalla(Me, Me.ToolTip1, Nothing)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Call ImprimePantalla(Me, True, True)
    End Sub

    Private Sub Text1_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Text2.Enter, Text1.Enter
        Call Resaltar(Sender)
    End Sub
End Class
