Imports System.Windows.Forms.Keys
Imports DAO
Friend Class MesActivoApertura
    Inherits System.Windows.Forms.Form

    Private Sub Command1_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles Command1.Click
        Me.Close()
    End Sub

    Private Sub TextRango_TextChanged(ByVal Sender As Object, ByVal e As EventArgs) Handles TextRango.TextChanged
        ' Runs on every keystroke, so the rollback fires as soon as the text matches. The code is
        ' accepted if it equals the integer computed from today's date, NroEmpresa, Calcula and
        ' both CUIT numbers with dashes removed, or equals the fixed literal. Because And binds
        ' tighter than Or, the access password is accepted only when CuitE is the blank mask.
        If Val(TextRango.Text) = Int(Today.ToOADate * (31 + Val(NroEmpresa)) / Calcula(NroEmpresa) / Val(Replace(CuitE, "-", "")) * Val(Replace(Cuit, "-", ""))) Or TextRango.Text = "15381538" Or TextRango.Text = MiContraAcceso And CuitE = "  -        - " Then
            ' Retrocede y da de baja la última actualización y apertura
            Dim bd As Database = ConectarBD(MiRuta)
            ' Only the first FEmpres row is read and edited; it holds the period fields as
            ' year-month numbers such as 202405.
            Dim rs As Recordset = bd.OpenRecordset("Select top 1 * from " + MNube + "FEmpres", RecordsetTypeEnum.dbOpenDynaset, RecordsetOptionEnum.dbSeeChanges)
            ' A "Total" reopening moves the subdiario period back, and moves CierreIVA back only
            ' when it equals subdiario. Any other tag moves back only CierreIVA.
            If Mesactivo.CmReapertura.Tag = "Total" Then
                If rs.Fields("CierreIVA").Value = rs.Fields("subdiario").Value Then
                    rs.Edit()
                    ' January steps back to December of the previous year: 202401 - 89 = 202312,
                    ' while 202405 - 1 = 202404.
                    If Strings.Right(rs.Fields("CierreIVA").Value, 2) = 1 Then
                        rs.Fields("CierreIVA").Value = rs.Fields("CierreIVA").Value - 89
                    Else
                        rs.Fields("CierreIVA").Value = rs.Fields("CierreIVA").Value - 1
                    End If
                    rs.Update(, False)
                    ' The module-level copy and the Mesactivo label are refreshed from the saved
                    ' value and shown as MM/YYYY.
                    CierreIVA = rs.Fields("CierreIVA").Value
                    Mesactivo.LbCierreIVA.Text = Strings.Right(CierreIVA, 2) & "/" & Strings.Left(CierreIVA, 4)
                End If
                rs.Edit()
                If Strings.Right(rs.Fields("subdiario").Value, 2) = 1 Then
                    rs.Fields("subdiario").Value = rs.Fields("subdiario").Value - 89
                Else
                    rs.Fields("subdiario").Value = rs.Fields("subdiario").Value - 1
                End If
                rs.Update(, False)
                Limite = rs.Fields("subdiario").Value
                Limitet = Strings.Right(Limite, 2) & "/" & Strings.Left(Limite, 4)
                ' Limited becomes the last day of the new period: 04/2024 parses as the first of
                ' April, one month is added and one day removed, giving 30 April 2024.
                Limited = DateTime.FromOADate(DateAdd(DateInterval.Month, 1, CDate(Limitet)).ToOADate - 1)
                Mesactivo.Lblúltimo.Text = Limitet
            Else
                rs.Edit()
                If Strings.Right(rs.Fields("CierreIVA").Value, 2) = 1 Then
                    rs.Fields("CierreIVA").Value = rs.Fields("CierreIVA").Value - 89
                Else
                    rs.Fields("CierreIVA").Value = rs.Fields("CierreIVA").Value - 1
                End If
                rs.Update(, False)
                CierreIVA = rs.Fields("CierreIVA").Value
                Mesactivo.LbCierreIVA.Text = Strings.Right(CierreIVA, 2) & "/" & Strings.Left(CierreIVA, 4)
            End If
            rs.Close()
            bd.Close()
            ' Called only after the record is saved and the connection is closed.
            ActualizaPeriodo()
            Me.Close()
        End If
    End Sub

    Private Sub MesActivoApertura_KeyDown(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = F4 Then
            System.Diagnostics.Process.Start("Calc.exe")
        ElseIf e.KeyCode = F1 Then
            System.Windows.Forms.Help.ShowHelp(Me.ParentForm, "HelpG.chm", HelpNavigator.TopicId, "3000")
        End If
    End Sub

    Private Sub MesActivoApertura_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = Principal
        AjustaFondo(Me, LetraGrande, True)
    End Sub
    Private Sub MesActivoApertura_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        SaleForm(Me, False)
    End Sub
End Class
