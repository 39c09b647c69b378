''' <summary>
''' Bar chart of net sales (green) and purchases (red) of the last twelve periods up to the active
''' one. The sales and purchases forms redraw it while this window is open.
''' </summary>
Public Class Obs
    ''' <summary>
    ''' Three parallel lists: index i of Ventas and Compras holds the totals for the period at index
    ''' i of Períodos, oldest first.
    ''' </summary>
    Private ReadOnly Períodos As New List(Of String), Ventas As New List(Of Double), Compras As New List(Of Double)

    Private Sub Obs_Load(sender As Object, e As EventArgs) Handles Me.Load
        Owner = Principal
        ArmaGráficos()
    End Sub

    ''' <summary>
    ''' Rebuilds all three lists from the database and repaints. Load calls it, and it can be called
    ''' again while the window is open because it clears the lists first.
    ''' </summary>
    Public Sub ArmaGráficos()
        Períodos.Clear() : Ventas.Clear() : Compras.Clear()
        ' Periods are yyyymm numbers: the twelve that end at the active one.
        Dim Período As Integer = Controli
        For i = 1 To 12
            Períodos.Insert(0, Período) : Ventas.Insert(0, 0) : Compras.Insert(0, 0)
            ' Steps back one month, and January jumps to the previous December: 202401 - 89 =
            ' 202312, while 202405 - 1 = 202404.
            Período = IIf(Período Mod 100 = 1, Período - 89, Período - 1)
        Next
        Dim MiDB As DAO.Database = ConectarBD(MiRuta)
        For Each Tabla As String In {"VVentas", "CCompras"}
            ' Document types listed in TCNC count negatively, so each subdiario row is a net
            ' total.
            Dim Rs As DAO.Recordset = MiDB.OpenRecordset("Select subdiario, sum(iif(tipo_compr IN (" & TCNC & "),-neto,neto)) from " & MNube & Tabla & " group by subdiario", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            Do While Not Rs.EOF
                ' Periods outside the twelve give -1 and are skipped, so the subdiario text must
                ' match the period digits exactly.
                Dim i As Integer = Períodos.IndexOf(CStr(Rs.Fields(0).Value))
                If i >= 0 Then If Tabla = "VVentas" Then Ventas(i) = Nulo(Rs.Fields(1).Value, 1) Else Compras(i) = Nulo(Rs.Fields(1).Value, 1)
                Rs.MoveNext()
            Loop
            Rs.Close()
        Next
        MiDB.Close()
        Invalidate()
    End Sub

    Private Sub Obs_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        If Períodos.Count = 0 Then Exit Sub
        ' At least 1, so the scale never divides by zero. Negative totals are drawn as empty bars.
        Dim Máximo As Double = Math.Max(1, Math.Max(Ventas.Max, Compras.Max))
        Dim Ancho As Single = (ClientSize.Width - 20) / Períodos.Count, Alto As Single = ClientSize.Height - 40
        For i = 0 To Períodos.Count - 1
            Dim X As Single = 10 + i * Ancho, AltoV As Single = Math.Max(0, Ventas(i)) / Máximo * Alto, AltoC As Single = Math.Max(0, Compras(i)) / Máximo * Alto
            e.Graphics.FillRectangle(Brushes.SeaGreen, X + 2, 10 + Alto - AltoV, Ancho / 2 - 2, AltoV)
            e.Graphics.FillRectangle(Brushes.IndianRed, X + Ancho / 2, 10 + Alto - AltoC, Ancho / 2 - 2, AltoC)
            ' The label turns yyyymm into mm/yyyy, for example 202403 into 03/2024.
            e.Graphics.DrawString(Strings.Right(Períodos(i), 2) & "/" & Strings.Left(Períodos(i), 4), Font, Brushes.Black, X, ClientSize.Height - 25)
        Next
    End Sub

    Private Sub Obs_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Invalidate()
    End Sub

    Private Sub Obs_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
End Class
