Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Charts of net sales and purchases of the last twelve periods up to the active one. The sales and
''' purchases forms redraw them while this window is open.
''' </summary>
Public Class Obs

    Private Sub Obs_Load(sender As Object, e As EventArgs) Handles Me.Load
        Owner = Principal
        ArmaGráficos()
    End Sub

    Public Sub ArmaGráficos()
        Dim MiDB As DAO.Database = ConectarBD(MiRuta)
        For Each Serie As Series In Chart1.Series
            Dim Tabla As String = IIf(Serie.Name = "Ventas", MNube & "VVentas", MNube & "CCompras")
            Dim Rs As DAO.Recordset = MiDB.OpenRecordset("Select subdiario, sum(iif(tipo_compr IN (" & TCNC & "),-neto,neto)) from " & Tabla & " group by subdiario order by subdiario", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            Serie.ChartType = SeriesChartType.Column
            Serie.Points.Clear()
            Do While Not Rs.EOF
                ' Periods are yyyymm numbers; 100 less is the same month a year before.
                If Rs.Fields(0).Value > Controli - 100 And Rs.Fields(0).Value <= Controli Then
                    Serie.Points.AddXY(Strings.Right(Rs.Fields(0).Value, 2) & "/" & Strings.Left(Rs.Fields(0).Value, 4), Nulo(Rs.Fields(1).Value, 1))
                End If
                Rs.MoveNext()
            Loop
            Rs.Close()
        Next
        MiDB.Close()
    End Sub

    Private Sub Obs_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
