''' <summary>
''' Keeps the original bounds and font size of every control of a form (FindAllControls) and scales
''' them by a width and a height factor (ResizeAllControls); factors 1, 1 restore the originals.
''' </summary>
Public Class Resizer
    Private ReadOnly Límites As New Dictionary(Of Control, Rectangle)
    Private ReadOnly Letras As New Dictionary(Of Control, Single)

    Public Sub FindAllControls(MiControl As Control)
        For Each Hijo As Control In MiControl.Controls
            Límites(Hijo) = Hijo.Bounds
            Letras(Hijo) = Hijo.Font.Size
            FindAllControls(Hijo)
        Next
    End Sub

    Public Sub ResizeAllControls(MiControl As Control, wFactor As Double, hFactor As Double)
        For Each Hijo As Control In MiControl.Controls
            If Límites.ContainsKey(Hijo) Then
                Dim Original As Rectangle = Límites(Hijo)
                Hijo.Bounds = New Rectangle(Original.X * wFactor, Original.Y * hFactor, Original.Width * wFactor, Original.Height * hFactor)
                Hijo.Font = New Font(Hijo.Font.FontFamily, CSng(Letras(Hijo) * hFactor), Hijo.Font.Style)
            End If
            ResizeAllControls(Hijo, wFactor, hFactor)
        Next
    End Sub
End Class
